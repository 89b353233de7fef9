Imports System.IO

''' <summary>
''' Main form: it loads the saved settings, edits the cover fields and three grade radio groups, and
''' reads and writes .ikbn data files through a fixed Object array layout that savefile and
''' data_read must share.
''' </summary>
Public Class KasaiMain

    Private Sub KasaiMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim jj As Integer
        Dim path1 As String = ""
        Dim path2 As String = ""

        ' VERSION must be set before FileSinki, which puts it into the window title.
        VERSION = "1.01"

        KihonFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\壁Check5"
        If Directory.Exists(KihonFolder) = True Then
        Else
            Directory.CreateDirectory(KihonFolder)
        End If

        ' If no settings file exists, 初期環境設定 fills KankyoSettei with defaults; otherwise the array
        ' is read back in the same binary form FormClosing writes it. In both cases 環境設定読込 then
        ' applies the values.
        If Dir(KihonFolder & "\性能環境設定.dat") = "" Then
            初期環境設定()
        Else
            FileOpen(1, KihonFolder & "\性能環境設定.dat", OpenMode.Binary, OpenAccess.Read)
            FileGet(1, KankyoSettei)
            FileClose(1)
        End If
        環境設定読込()

        SekeiFormChk = False
        InsatuFormChk = False
        ' Clears every cover field and selects grade 1 in each radio group before any template
        ' data is loaded on top.
        FileSinki()

        'テンプレートパス
        path1 = (System.Environment.GetFolderPath(Environment.SpecialFolder.Templates))

        If Directory.Exists(path1) = False Then
        Else
            ' A SeinoWORKCHK.DAT in the Templates folder pre-fills the cover fields with one line
            ' per field, in the order assigned below. The file is deleted after it is read, so it
            ' is used only once.
            path1 = (System.Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\SeinoWORKCHK.DAT")
            path2 = Dir(path1)
            If path2 = "" Then
            Else
                ' Holds up to 16 lines; only the first 12 are used. Lines missing from a short
                ' file stay Nothing.
                Dim ss(15) As String
                FileOpen(1, path1, OpenMode.Input)
                jj = 0
                While EOF(1) = False
                    ss(jj) = LineInput(1)
                    jj += 1
                End While
                FileClose(1)
                'Dataセット
                Text工事名称.Text = ss(0)
                Text工事場所.Text = ss(1)
                Text提出年月日.Text = ss(2)
                Text設計郵便番号.Text = ss(3)
                Text設計住所１.Text = ss(4)
                Text設計住所２.Text = ss(5)
                Text設計事務所登録.Text = ss(6)
                Text設計事務所名１.Text = ss(7)
                Text設計事務所名２.Text = ss(8)
                Text設計資格.Text = ss(9)
                Text設計氏名.Text = ss(10)
                Text設計電話番号.Text = ss(11)
                Kill(path1)
            End If
        End If

        YukoKigenChk2 = False
        ' If Ka5HspCk2.exe sits beside the executable, the full version is enabled at once.
        ' Otherwise VsmTkb must run before PswKakunin, because it produces the registry names that
        ' PswKakunin reads.
        path2 = Dir(Application.StartupPath & "\Ka5HspCk2.exe")
        If path2 <> "" Then
            YukoKigenChk2 = True
        Else
            VsmTkb()
            PswKakunin()
        End If

    End Sub
    Private Sub KasaiMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Dim ri As DialogResult

        ' The default button is No, so pressing Enter keeps the form open.
        ri = MessageBox.Show("終了します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If ri = Windows.Forms.DialogResult.Yes Then

            ' Settings are written only when the user confirms. Window position and the last data
            ' folder are stored in slots 0, 1 and 10, which 環境設定読込 reads at the next start.
            KankyoSettei(0) = CStr(Me.Left)
            KankyoSettei(1) = CStr(Me.Top)
            KankyoSettei(10) = DATADRIVE

            'ファイル書込
            FileOpen(1, KihonFolder & "\性能環境設定.dat", OpenMode.Binary, OpenAccess.Write)
            FilePut(1, KankyoSettei)
            FileClose(1)

            ' The two flags show which child form is open, so only those forms are closed.
            If InsatuFormChk = True Then
                insatu.Close()
            End If
            If SekeiFormChk = True Then
                sekeisya.Close()
            End If
        Else
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Keeps an open child form in front when the main form is activated. sekeisya takes priority
    ''' and returns early, so insatu is not raised as well.
    ''' </summary>
    Private Sub KasaiMain_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        If SekeiFormChk = True Then
            sekeisya.BringToFront()
            Exit Sub
        End If
        If InsatuFormChk = True Then
            insatu.BringToFront()
        End If
    End Sub

    Private Sub FileSinki()
        Text工事名称.Text = ""
        Text工事場所.Text = ""
        Text提出年月日.Text = ""
        Text設計郵便番号.Text = ""
        Text設計住所１.Text = ""
        Text設計事務所登録.Text = ""
        Text設計事務所名１.Text = ""
        Text設計資格.Text = ""
        Text設計氏名.Text = ""
        Text設計電話番号.Text = ""
        Text設計住所２.Text = ""
        Text設計事務所名２.Text = ""

        ' Selecting radio 1 in each group raises CheckedChanged only if it was not already
        ' checked. The grade variables therefore stay as they were when the button is already
        ' selected.
        Radio感知等級１.Checked = True
        Radio耐火開口等級１.Checked = True
        Radio耐火開口無等級１.Checked = True

        Me.Text = "火災Ｃｈｅｃｋ５ ver" & VERSION

    End Sub

    ''' <summary>
    ''' Copies the text boxes into Komoku using the same index layout as savefile. Komoku(0) holds
    ''' the project name and Komoku(10) and Komoku(11) hold the second lines.
    ''' </summary>
    Private Sub HyosiKomoku()
        Komoku(0) = Text工事名称.Text
        Komoku(8) = Text工事場所.Text
        Komoku(9) = Text提出年月日.Text
        Komoku(1) = Text設計郵便番号.Text
        Komoku(2) = Text設計住所１.Text
        Komoku(6) = Text設計事務所登録.Text
        Komoku(3) = Text設計事務所名１.Text
        Komoku(7) = Text設計資格.Text
        Komoku(4) = Text設計氏名.Text
        Komoku(5) = Text設計電話番号.Text
        Komoku(10) = Text設計住所２.Text
        Komoku(11) = Text設計事務所名２.Text
    End Sub

    Private Sub savefile()
        Dim path As String
        Dim ik As Integer
        ' Fixed slot layout shared with data_read. Slots 0–6 are header text, 8–9 hold
        ' Komoku(10)/(11), 10–19 hold Komoku(0)–(9), 21–23 hold the three grades, and 60–63, 70–72
        ' and 80–83 hold the radio states.
        Dim ff(2100) As Object
        Dim fname As String = ""
        Dim path1 As String
        Dim path2 As String
        Dim tn As String

        path1 = ""
        path2 = ""
        tn = ""
        ff(0) = "火災Ｃｈｅｃｋ５"
        ff(1) = VERSION
        ff(5) = "sample_office"
        ff(6) = "Copyright(C) Sample_Author"

        Komoku(0) = Text工事名称.Text
        Komoku(8) = Text工事場所.Text
        Komoku(9) = Text提出年月日.Text
        Komoku(1) = Text設計郵便番号.Text
        Komoku(2) = Text設計住所１.Text
        Komoku(6) = Text設計事務所登録.Text
        Komoku(3) = Text設計事務所名１.Text
        Komoku(7) = Text設計資格.Text
        Komoku(4) = Text設計氏名.Text
        Komoku(5) = Text設計電話番号.Text
        Komoku(10) = Text設計住所２.Text
        Komoku(11) = Text設計事務所名２.Text

        ' Example: Komoku(0) goes to ff(10) and Komoku(9) goes to ff(19). The two extra fields use
        ' slots 8 and 9 below instead of 20 and 21.
        For ik = 0 To 9
            ff(ik + 10) = Komoku(ik)
        Next ik
        ff(8) = Komoku(10)
        ff(9) = Komoku(11)

        ff(21) = KantiTokyu
        ff(22) = KaikoTokyu
        ff(23) = GaihekiTokyu

        ff(60) = Radio感知等級１.Checked
        ff(61) = Radio感知等級２.Checked
        ff(62) = Radio感知等級３.Checked
        ff(63) = Radio感知等級４.Checked

        ff(70) = Radio耐火開口等級１.Checked
        ff(71) = Radio耐火開口等級２.Checked
        ff(72) = Radio耐火開口等級３.Checked

        ff(80) = Radio耐火開口無等級１.Checked
        ff(81) = Radio耐火開口無等級２.Checked
        ff(82) = Radio耐火開口無等級３.Checked
        ff(83) = Radio耐火開口無等級４.Checked

        path = SaveFileDialog1.FileName
        DATADRIVE = ""
        ' Rebuilds the folder by peeling off one backslash-terminated segment per pass, for at
        ' most 11 passes. For "C:\Data\a.ikbn" it collects "C:\" and then "Data\", leaves path1 =
        ' "a.ikbn", and trims the last backslash to give DATADRIVE = "C:\Data".
        path1 = Replace(SaveFileDialog1.FileName, "/", "\")
        For ik = 0 To 10
            If InStr(path1, "\") <= 0 Then
                Exit For
            End If
            DATADRIVE += Strings.Left(path1, InStr(path1, "\"))
            path1 = Mid(path1, InStr(path1, "\") + 1)
        Next ik
        DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)
        FileName = System.IO.Path.GetFileName(path1)
        ' An existing target is deleted first because a binary-mode write does not shorten an
        ' existing file.
        path2 = Dir(path)
        If path2 <> "" Then
            Kill(path)
        End If

        'テンプレートパス
        path1 = (System.Environment.GetFolderPath(Environment.SpecialFolder.Templates))

        ' When the Templates folder exists, the array is written there under the same file name,
        ' copied to the chosen path, and then the temporary copy is removed. Otherwise it is
        ' written straight to the chosen path.
        If Directory.Exists(path1) = True Then
            path1 = (System.Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\" & FileName)
            FileOpen(1, path1, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, ff)
            FileClose(1)
            FileCopy(path1, path)
            Kill(path1)
        Else
            FileOpen(1, path, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, ff)
            FileClose(1)
        End If

    End Sub

    Private Sub data_read()
        Dim i As Integer
        Dim ff(2100) As Object
        Dim path As String = ""

        Cursor.Current = Cursors.WaitCursor

        path = OpenFileDialog1.FileName
        If Dir(path) = "" Then
            Cursor.Current = Cursors.Default
            MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The Finally closes file number 1 even if the read fails, so the number is free for the
        ' next FileOpen.
        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read)
        Try
            FileGet(1, ff)
        Finally
            FileClose(1)
        End Try

        ' This reverses savefile's layout: ff(8) and ff(9) go back to Komoku(10) and Komoku(11),
        ' and ff(10)–ff(19) go to Komoku(0)–Komoku(9).
        Komoku(10) = ff(8)
        Komoku(11) = ff(9)
        For i = 0 To 9
            Komoku(i) = ff(i + 10)
        Next i

        Text工事名称.Text = Komoku(0)
        Text工事場所.Text = Komoku(8)
        Text提出年月日.Text = Komoku(9)
        Text設計郵便番号.Text = Komoku(1)
        Text設計住所１.Text = Komoku(2)
        Text設計事務所登録.Text = Komoku(6)
        Text設計事務所名１.Text = Komoku(3)
        Text設計資格.Text = Komoku(7)
        Text設計氏名.Text = Komoku(4)
        Text設計電話番号.Text = Komoku(5)
        Text設計住所２.Text = Komoku(10)
        Text設計事務所名２.Text = Komoku(11)

        ' Val turns a missing or non-numeric slot into 0.
        KantiTokyu = Val(ff(21))
        KaikoTokyu = Val(ff(22))
        GaihekiTokyu = Val(ff(23))


        ' Each Checked value comes straight from the stored Boolean slots. Setting one radio in a
        ' group unchecks the others, so the last True in a group wins.
        Radio感知等級１.Checked = ff(60)
        Radio感知等級２.Checked = ff(61)
        Radio感知等級３.Checked = ff(62)
        Radio感知等級４.Checked = ff(63)

        Radio耐火開口等級１.Checked = ff(70)
        Radio耐火開口等級２.Checked = ff(71)
        Radio耐火開口等級３.Checked = ff(72)

        Radio耐火開口無等級１.Checked = ff(80)
        Radio耐火開口無等級２.Checked = ff(81)
        Radio耐火開口無等級３.Checked = ff(82)
        Radio耐火開口無等級４.Checked = ff(83)

        ' A radio left checked by FileSinki raises no CheckedChanged, so the grades are set here.
        Radio感知等級_CheckedChanged(Nothing, Nothing)
        Radio耐火開口等級_CheckedChanged(Nothing, Nothing)
        Radio耐火開口無等級１_CheckedChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Default settings used when no settings file exists. Slot 0 and slot 1 hold the start
    ''' position, slot 10 the data folder, slot 20 the printer, slots 21–22 the date box flags and
    ''' slot 25 the print font.
    ''' </summary>
    Private Sub 初期環境設定()
        '０起動位置Ｘ座標　１起動位置Ｙ座標
        KankyoSettei(0) = "0"
        KankyoSettei(1) = "0"
        'データドライブ
        KankyoSettei(10) = ""
        '印刷プリンター
        KankyoSettei(20) = ""
        '日附ボックス　０,なし　１あり　日附データ
        KankyoSettei(21) = CStr(1)
        KankyoSettei(22) = CStr(0)
        KankyoSettei(24) = ""
        '＿印刷設定＿フォント＿
        KankyoSettei(25) = "ＭＳ ゴシック"
    End Sub
    Private Sub 環境設定読込()
        ' Val on an empty slot gives 0. The default settings therefore place the window at 0,0 and
        ' set both date flags from "1" and "0".
        Me.Left = Val(KankyoSettei(0))
        Me.Top = Val(KankyoSettei(1))
        DATADRIVE = KankyoSettei(10)
        Pinsatu = KankyoSettei(20)
        DATEinsatuCHK = Val(KankyoSettei(21))
        DATEinsatu = Val(KankyoSettei(22))
        InsatuFont = KankyoSettei(25)
    End Sub

    Private Sub ToolStrip印刷_Click(sender As System.Object, e As System.EventArgs) Handles ToolStrip印刷.Click
        ' Refreshes Komoku and puts the project name in the title before insatu is shown. Input
        ' and the toolbar stay disabled while it is open.
        HyosiKomoku()
        Me.Text = "火災Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)

        GroupBox3.Enabled = False
        ToolStrip1.Enabled = False
        insatu.Show()
    End Sub

    Private Sub ToolStrip新規_Click(sender As System.Object, e As System.EventArgs) Handles ToolStrip新規.Click
        Dim ri As DialogResult

        ' Unlike the close prompt, Yes is the default button here.
        ri = MessageBox.Show("新規作成します。" & vbCr & "入力されたＤＡＴＡは、全てクリアします。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If ri = Windows.Forms.DialogResult.Yes Then
            FileSinki()
        End If
    End Sub

    Private Sub ToolStrip読込_Click(sender As System.Object, e As System.EventArgs) Handles ToolStrip読込.Click

        Dim path As String
        Dim ri As DialogResult
        Dim i As Integer
        Dim dln As String = ""


        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True

        ' Input is disabled while the dialog is open and enabled again at the end, whether or not
        ' a file was chosen.
        GroupBox3.Enabled = False
        ToolStrip1.Enabled = False

        ' The dialog opens in the last used data folder if there is one. Otherwise it uses the
        ' base folder, or My Documents if the base folder is missing.
        dln = KihonFolder
        If DATADRIVE = "" Then
            If Directory.Exists(dln) Then
                OpenFileDialog1.InitialDirectory = dln
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            OpenFileDialog1.InitialDirectory = DATADRIVE
        End If
        OpenFileDialog1.Filter = "維持管理Check用ファイル(*.ikbn)|*.ikbn"
        OpenFileDialog1.FileName = ""

        ri = OpenFileDialog1.ShowDialog

        If ri = Windows.Forms.DialogResult.OK Then

            ' The form is cleared first so that no field from the previous data remains if
            ' data_read exits early.
            FileSinki()

            data_read()

            DATADRIVE = ""
            ' Splits the chosen path into DATADRIVE and FileName in the same way as savefile. For
            ' "D:\w\x.ikbn" this gives DATADRIVE = "D:\w" and FileName = "x.ikbn".
            path = Replace(OpenFileDialog1.FileName, "/", "\")
            For i = 0 To 10
                If InStr(path, "\") <= 0 Then
                    Exit For
                End If
                DATADRIVE += Strings.Left(path, InStr(path, "\"))
                path = Mid(path, InStr(path, "\") + 1)
            Next i
            DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)
            FileName = path
            Me.Text = "火災Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)
        End If

        GroupBox3.Enabled = True
        ToolStrip1.Enabled = True

    End Sub

    Private Sub ToolStrip保存_Click(sender As System.Object, e As System.EventArgs) Handles ToolStrip保存.Click
        Dim ri As DialogResult
        Dim dln As String = ""

        ' Saving is possible only when the full-version flag was set during load, either by the
        ' companion executable or by PswKakunin.
        If YukoKigenChk2 = True Then
        Else
            MessageBox.Show("性能表示計算仕様ではないので、保存できません。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        SaveFileDialog1.OverwritePrompt = True
        GroupBox3.Enabled = False
        ToolStrip1.Enabled = False

        dln = KihonFolder
        If DATADRIVE = "" Then
            If Directory.Exists(dln) Then
                SaveFileDialog1.InitialDirectory = dln
            Else
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            SaveFileDialog1.InitialDirectory = DATADRIVE
        End If

        SaveFileDialog1.Filter = "維持管理Check用ファイル(*.ikbn)|*.ikbn"

        If FileName = "" Then
            SaveFileDialog1.FileName = ""
        Else
            ' Cuts the stored name at its first dot to suggest it again without an extension. For
            ' example, "plan.v2.ikbn" becomes "plan".
            If InStr(FileName, ".") > 0 Then
                FileName = Strings.Left(FileName, InStr(FileName, ".") - 1)
            End If
            SaveFileDialog1.FileName = FileName
        End If
        ri = SaveFileDialog1.ShowDialog

        If ri = Windows.Forms.DialogResult.OK Then

            savefile()
            Me.Text = "火災Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)

        End If
        GroupBox3.Enabled = True
        ToolStrip1.Enabled = True

    End Sub

    ''' <summary>
    ''' Disables the main controls before showing sekeisya; they are not enabled again in this
    ''' handler.
    ''' </summary>
    Private Sub Button設計者選択_Click_1(sender As System.Object, e As System.EventArgs) Handles Button設計者選択.Click
        ToolStrip1.Enabled = False
        GroupBox3.Enabled = False
        sekeisya.Show()
    End Sub
    ''' <summary>
    ''' Shared handler for the four detection-grade radios. It maps the checked button to KantiTokyu
    ''' 1–4, and data_read also calls it directly with Nothing arguments.
    ''' </summary>
    Private Sub Radio感知等級_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio感知等級１.CheckedChanged, Radio感知等級２.CheckedChanged, Radio感知等級３.CheckedChanged, Radio感知等級４.CheckedChanged
        If Radio感知等級１.Checked = True Then
            KantiTokyu = 1
        End If
        If Radio感知等級２.Checked = True Then
            KantiTokyu = 2
        End If
        If Radio感知等級３.Checked = True Then
            KantiTokyu = 3
        End If
        If Radio感知等級４.Checked = True Then
            KantiTokyu = 4
        End If
    End Sub

    ''' <summary>
    ''' Maps the three opening-grade radios to KaikoTokyu 1–3. When no radio is checked, the
    ''' previous value is kept.
    ''' </summary>
    Private Sub Radio耐火開口等級_CheckedChanged(sender As Object, e As System.EventArgs) Handles Radio耐火開口等級１.CheckedChanged, Radio耐火開口等級２.CheckedChanged, Radio耐火開口等級３.CheckedChanged
        If Radio耐火開口等級１.Checked = True Then
            KaikoTokyu = 1
        End If
        If Radio耐火開口等級２.Checked = True Then
            KaikoTokyu = 2
        End If
        If Radio耐火開口等級３.Checked = True Then
            KaikoTokyu = 3
        End If
    End Sub

    ''' <summary>
    ''' Maps the four radios of this group to GaihekiTokyu 1–4. Any of the four buttons triggers the
    ''' same handler.
    ''' </summary>
    Private Sub Radio耐火開口無等級１_CheckedChanged(sender As Object, e As System.EventArgs) Handles Radio耐火開口無等級１.CheckedChanged, Radio耐火開口無等級２.CheckedChanged, Radio耐火開口無等級３.CheckedChanged, Radio耐火開口無等級４.CheckedChanged
        If Radio耐火開口無等級１.Checked = True Then
            GaihekiTokyu = 1
        End If
        If Radio耐火開口無等級２.Checked = True Then
            GaihekiTokyu = 2
        End If
        If Radio耐火開口無等級３.Checked = True Then
            GaihekiTokyu = 3
        End If
        If Radio耐火開口無等級４.Checked = True Then
            GaihekiTokyu = 4
        End If
    End Sub


    Private Sub PswKakunin()

        'パスワード確認

        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

        If PASSWORD1 = "" Then
        Else
            Dim bytBase64() As Byte

            bytBase64 = Convert.FromBase64String(PASSWORD1)
            PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytBase64)

            ' abeKbPw is Base64-decoded and then read two characters at a time as character codes.
            ' For example, "6566" would become ChrW(65) & ChrW(66) = "AB". It is overwritten with
            ' the result, so this decoding expects to run once per session.
            bytBase64 = Convert.FromBase64String(abeKbPw)
            abeKbPw = System.Text.Encoding.UTF8.GetString(bytBase64)

            Dim jk As Integer
            Dim jk2 As String

            jk2 = abeKbPw
            abeKbPw = ""
            For jk = 1 To Len(jk2) Step 2
                abeKbPw = abeKbPw & ChrW(CInt(Mid(jk2, jk, 2)))
            Next jk
        End If

        ' The full version is enabled only when the last three characters of the decoded password
        ' equal the decoded abeKbPw. An empty password skips the decoding and goes straight to the
        ' notice.
        If PASSWORD1 <> "" And Strings.Right(PASSWORD1, 3) = abeKbPw Then
            YukoKigenChk2 = True
        Else
            MessageBox.Show("体験版・一般壁量計算版の制限について" & vbCr & vbCr & _
                            "１．DATAの保存は出来ません。" & vbCr & _
                            "２．印刷は、プレビュー出来ますが、" & vbCr & _
                            "　　プリンターに印刷は、出来ません。", "体験版・一般壁量計算版の制限", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the three registry name variables with their Base64-decoded UTF-8 text. PswKakunin
    ''' depends on this having run first.
    ''' </summary>
    Private Sub VsmTkb()

        RG1REED = "S2FiZUNoazU="
        RG2REED = "UHNXb3Jk"
        RG3REED = "TW9qaXJldHU="

        Dim RG1REED2 As String
        Dim RG2REED2 As String
        Dim RG3REED2 As String
        Dim bytBase64() As Byte

        RG1REED2 = RG1REED
        bytBase64 = Convert.FromBase64String(RG1REED2)
        RG1REED = System.Text.Encoding.UTF8.GetString(bytBase64)

        RG2REED2 = RG2REED
        bytBase64 = Convert.FromBase64String(RG2REED2)
        RG2REED = System.Text.Encoding.UTF8.GetString(bytBase64)

        RG3REED2 = RG3REED
        bytBase64 = Convert.FromBase64String(RG3REED2)
        RG3REED = System.Text.Encoding.UTF8.GetString(bytBase64)

    End Sub

End Class
