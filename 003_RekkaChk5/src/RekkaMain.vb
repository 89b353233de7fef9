' 主画面。001 の KoreiMain と同じ形で、劣化軽減等級は３段階。
Public Class RekkaMain
    ''' <summary>
    ''' Runs in a fixed order. It ensures the base folder exists, loads or creates the settings
    ''' array and applies it, then clears the form. Next it takes in a one-time work file, and last
    ''' it decides whether saving is allowed.
    ''' </summary>
    Private Sub RekkaMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Mycode As String = ""
        Dim FilePath As String = ""                                                 '書込んだファイル場所
        Dim FILENAME As String = ""

        Dim WCHK() As String                                                        'ワーク
        Dim k As Integer

        ' VERSION is set first because FileSinki puts it in the title bar and savefile writes it
        ' into the saved file header.
        VERSION = "1.01"
        KihonFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\壁Check5"
        ' The folder under My Documents holds the settings file, and it is also the default dialog
        ' folder while DATADRIVE is empty.
        If System.IO.Directory.Exists(KihonFolder) Then
        Else
            System.IO.Directory.CreateDirectory(KihonFolder)
        End If

        ' When the settings file is absent, the defaults from 初期環境設定 are used instead. The file
        ' itself is only written when the form closes.
        If Dir$(KihonFolder & "\性能環境設定.dat") = "" Then
            初期環境設定()
        Else
            ' Reads the whole KankyoSettei array back in the same binary layout that FormClosing
            ' writes with FilePut.
            FileOpen(1, KihonFolder & "\性能環境設定.dat", OpenMode.Binary, OpenAccess.Read)
            FileGet(1, KankyoSettei)
            FileClose(1)
        End If

        ' Must follow the load-or-default step, because it copies KankyoSettei entries into the
        ' window position, DATADRIVE and the print globals.
        Call 環境設定読込()

        ' Both flags start false, so Activated and FormClosing leave the sub-forms alone until
        ' those forms are opened.
        SekeiFormChk = False
        InsatuFormChk = False
        ' Clears every field and selects grade 1 before any values from the work file are written
        ' over them.
        FileSinki()

        ' A work file in the Templates folder, if present, fills the header fields line by line.
        ' It is then deleted, so it is used only on one start.
        Mycode = Environment.GetFolderPath(Environment.SpecialFolder.Templates)
        If System.IO.Directory.Exists(Mycode) Then
            Mycode = Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\SeinoWORKCHK.DAT"
            FilePath = Dir$(Mycode)
            If FilePath = "" Then
            Else
                ' Only the first 12 lines are used, in the order of the assignments below.
                ReDim WCHK(15)
                FileOpen(1, Mycode, OpenMode.Input)
                k = 0
                While Not EOF(1)
                    WCHK(k) = LineInput(1)
                    k = k + 1
                End While
                FileClose(1)

                Text工事名称.Text = WCHK(0)
                Text工事場所.Text = WCHK(1)
                Text提出年月日.Text = WCHK(2)
                Text設計郵便番号.Text = WCHK(3)
                Text設計住所１.Text = WCHK(4)
                Text設計住所２.Text = WCHK(5)
                Text設計事務所登録.Text = WCHK(6)
                Text設計事務所名１.Text = WCHK(7)
                Text設計事務所名２.Text = WCHK(8)
                Text設計資格.Text = WCHK(9)
                Text設計氏名.Text = WCHK(10)
                Text設計電話番号.Text = WCHK(11)

                Kill(Mycode)
            End If
        End If

        ' YukoKigenChk2 gates saving in ToolStrip保存. It becomes true either through the executable
        ' check below or through PswKakunin.
        YukoKigenChk2 = False

        ' If the named executable sits in the startup folder, the registry check is skipped
        ' entirely.
        If Dir$(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then
            YukoKigenChk2 = True
        Else

            ' VsmTkb must run before PswKakunin, because it sets RG1REED to RG3REED, which
            ' PswKakunin passes to GetSetting as the registry location.
            Call VsmTkb()                                                           ' パスワードの記憶場所を決める為   2013/3/4

            Call PswKakunin()                                                       ' h25.05.04 PswKakunin を最後に・・・い
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation. Yes closes any open sub-forms and writes the settings file, while No
    ''' cancels the close.
    ''' </summary>
    Private Sub RekkaMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim rc As DialogResult

        rc = MessageBox.Show("終了します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If (rc = System.Windows.Forms.DialogResult.Yes) Then

            ' 印刷画面を先に閉じ、その設定（KankyoSettei 20～25）も書込む
            If InsatuFormChk Then insatu.Close()
            ' The sub-forms are closed before the array is written, so any settings they store in
            ' KankyoSettei are included.
            If SekeiFormChk Then sekeisya.Close()

            ' Only indexes 0, 1 and 10 are refreshed here; the other entries keep whatever was
            ' loaded or stored elsewhere.
            KankyoSettei(0) = Me.Left
            KankyoSettei(1) = Me.Top
            KankyoSettei(10) = DATADRIVE
            FileOpen(1, KihonFolder & "\性能環境設定.dat", OpenMode.Binary, OpenAccess.Write)
            FilePut(1, KankyoSettei)
            FileClose(1)
        Else
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Keeps an open sub-form above the main form whenever the main form gets focus. The designer
    ''' form wins if both flags are set.
    ''' </summary>
    Private Sub RekkaMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If SekeiFormChk Then
            sekeisya.BringToFront()
        ElseIf InsatuFormChk Then
            insatu.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Resets the header fields, the grade radio and RekkaTokyu. The title also drops any project
    ''' name added by printing, loading or saving.
    ''' </summary>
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

        ' Checking grade 1 raises CheckedChanged, which also sets RekkaTokyu. The explicit
        ' assignment below covers the case where the radio was already checked and no event fires.
        Radio劣化軽減等級１.Checked = True

        RekkaTokyu = 1
        Me.Text = "劣化Ｃｈｅｃｋ５ ver" & VERSION

    End Sub

    ''' <summary>
    ''' Copies the fields into Komoku using the index layout shared with savefile and data_read: 0
    ''' is the project name, 8 the place, 9 the date, 1 to 7 the designer details, and 10 and 11 the
    ''' second address and office lines.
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

    ''' <summary>
    ''' Builds a 2101-slot Object array and writes it with FilePut to the path chosen in
    ''' SaveFileDialog1. data_read reads back the same layout.
    ''' </summary>
    Private Sub savefile()

        Dim Fp As String

        Dim data(2100) As Object
        Dim FilePath As String = ""
        Dim DirCode As String = ""
        Dim Mycode As String = ""

        Dim i As Integer

        data(0) = "劣化Ｃｈｅｃｋ５"     ' 初期起動で使用する。
        data(1) = VERSION                ' 初期起動に関係なくVersionUPのたびにUPdate
        data(5) = "sample_w_k_s"
        data(6) = "Copyright(C) Sample_Author"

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

        ' Komoku 0 to 9 go to slots 10 to 19, and Komoku 10 and 11 go to slots 8 and 9. data_read
        ' must reverse exactly this mapping.
        For i = 0 To 9
            data(i + 10) = Komoku(i)
        Next i
        data(8) = Komoku(10)
        data(9) = Komoku(11)

        'チェックした項目
        data(21) = RekkaTokyu

        ' The three radio states are saved alongside RekkaTokyu in slot 21, so reading the file
        ' restores both.
        data(60) = Radio劣化軽減等級１.Checked
        data(61) = Radio劣化軽減等級２.Checked
        data(62) = Radio劣化軽減等級３.Checked

        DirCode = ""
        DirCode = SaveFileDialog1.FileName
        DATADRIVE = ""
        ' Splits the path at backslashes and appends each folder piece to DATADRIVE. For example,
        ' C:\a\b.rkbn gives "C:\a\", the trailing backslash is then cut to leave "C:\a", and Fp
        ' ends as b.rkbn. The loop consumes at most 11 pieces.
        Fp = Replace(SaveFileDialog1.FileName, "/", "\")
        For i = 0 To 10
            If (InStr(Fp, "\") > 0) Then
                DATADRIVE = DATADRIVE & Microsoft.VisualBasic.Left(Fp, InStr(Fp, "\"))
                Fp = Mid(Fp, InStr(Fp, "\") + 1)
            Else
                Exit For
            End If
        Next i
        DATADRIVE = Microsoft.VisualBasic.Left(DATADRIVE, Len(DATADRIVE) - 1)
        ' Keeps only the name, so that ToolStrip保存 can offer it again next time.
        FileName = System.IO.Path.GetFileName(Fp)


        ' Any existing file is deleted first. A Binary-mode write does not shorten a file, so old
        ' bytes could otherwise remain after a shorter record.
        FilePath = Dir$(DirCode)
        If FilePath = "" Then
        Else
            Kill(DirCode)
        End If

        ' When the Templates folder exists, the file is written there under the same name, copied
        ' to the target and then removed. Otherwise it is written to the target directly.
        Mycode = Environment.GetFolderPath(Environment.SpecialFolder.Templates)
        If System.IO.Directory.Exists(Mycode) Then
            Mycode = Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\" & FileName
            FileOpen(1, Mycode, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, data)
            FileClose(1)
            FileCopy(Mycode, DirCode)
            Kill(Mycode)
        Else
            FileOpen(1, DirCode, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, data)
            FileClose(1)
        End If

    End Sub

    ''' <summary>
    ''' Reads the 2101-slot array written by savefile and puts the fields, the grade and the radio
    ''' states back on the form.
    ''' </summary>
    Private Sub data_read()
        Dim ZWork(2100) As Object
        Dim FilePath As String = ""
        Dim i As Integer

        Cursor.Current = Cursors.WaitCursor

        FilePath = OpenFileDialog1.FileName

        ' Shows a message and returns if the file is missing, leaving the form as FileSinki left
        ' it.
        If Dir$(FilePath, FileAttribute.Normal) = "" Then
            Cursor.Current = Cursors.Default
            MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read)
        ' Finally closes channel 1 even if FileGet throws on a file with another layout; the
        ' exception still propagates to the caller.
        Try
            FileGet(1, ZWork)
        Finally
            FileClose(1)
        End Try

        ' Reverses savefile's mapping: slots 8 and 9 go to Komoku 10 and 11, and slots 10 to 19 go
        ' to Komoku 0 to 9.
        Komoku(10) = ZWork(8)
        Komoku(11) = ZWork(9)

        For i = 0 To 9
            Komoku(i) = ZWork(i + 10)
        Next i

        Text工事名称.Text = Komoku(0)      ' 工事名称
        Text工事場所.Text = Komoku(8)      ' 工事場所
        Text提出年月日.Text = Komoku(9)    ' 提出年月日
        Text設計郵便番号.Text = Komoku(1)   ' 郵便番号
        Text設計住所１.Text = Komoku(2)    ' 設計者住所１
        Text設計事務所登録.Text = Komoku(6) ' 事務所登録
        Text設計事務所名１.Text = Komoku(3) ' 事務所名
        Text設計資格.Text = Komoku(7)      ' 設計者資格
        Text設計氏名.Text = Komoku(4)      ' 設計者氏名
        Text設計電話番号.Text = Komoku(5)  ' 設計者電話番号
        Text設計住所２.Text = Komoku(10)   ' 設計者住所２
        Text設計事務所名２.Text = Komoku(11) ' 事務所名２

        RekkaTokyu = ZWork(21)

        ' Setting Checked raises CheckedChanged, so RekkaTokyu is recomputed from the radios after
        ' slot 21 has been assigned.
        Radio劣化軽減等級１.Checked = ZWork(60)
        Radio劣化軽減等級２.Checked = ZWork(61)
        Radio劣化軽減等級３.Checked = ZWork(62)

    End Sub

    ''' <summary>
    ''' These defaults are used when no settings file exists, and 環境設定読込 then applies them.
    ''' </summary>
    Private Sub 初期環境設定()

        KankyoSettei(0) = "0"                '' 左
        KankyoSettei(1) = "0"                '' 上
        KankyoSettei(10) = ""               '' ＤＡＴＡドライブ
        KankyoSettei(20) = ""               '' プレビュー印刷プリンター
        KankyoSettei(21) = 1                '' 印刷日付
        KankyoSettei(22) = 0
        KankyoSettei(24) = ""               ' フォントサイズ
        KankyoSettei(25) = "ＭＳ ゴシック"    ' フォント

    End Sub

    Private Sub 環境設定読込()
        ' Val turns the stored strings into numbers; an empty or non-numeric entry yields 0.
        Me.Left = Val(KankyoSettei(0))
        Me.Top = Val(KankyoSettei(1))
        DATADRIVE = KankyoSettei(10)
        Pinsatu = KankyoSettei(20)
        DATEinsatuCHK = Val(KankyoSettei(21))
        DATEinsatu = Val(KankyoSettei(22))
        InsatuFont = KankyoSettei(25)
    End Sub

    ''' <summary>
    ''' Disables the main controls while the print form is shown. This handler does not enable them
    ''' again.
    ''' </summary>
    Private Sub ToolStrip印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip印刷.Click

        Call HyosiKomoku()

        Me.Text = "劣化Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)

        GroupBox3.Enabled = False
        ToolStrip1.Enabled = False

        insatu.Show()

    End Sub

    ''' <summary>
    ''' Yes is the default button here, unlike the exit dialog.
    ''' </summary>
    Private Sub ToolStrip新規_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip新規.Click
        Dim rc As DialogResult

        rc = MessageBox.Show("新規作成します。" & vbCr & "入力されたＤＡＴＡは、全てクリアします。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If (rc = System.Windows.Forms.DialogResult.Yes) Then
            Call FileSinki()
        End If

    End Sub

    Private Sub ToolStrip読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip読込.Click
        Dim rc As DialogResult
        Dim Fp As String
        Dim DirCode As String = ""

        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True

        GroupBox3.Enabled = False
        ToolStrip1.Enabled = False

        DirCode = KihonFolder

        ' DATADRIVE is empty when no file has been opened or saved and none was stored in
        ' settings. In that case the base folder is used, or My Documents if that folder is
        ' missing.
        If DATADRIVE = "" Then
            If System.IO.Directory.Exists(DirCode) Then
                OpenFileDialog1.InitialDirectory = DirCode
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            OpenFileDialog1.InitialDirectory = DATADRIVE
        End If

        OpenFileDialog1.Filter = "劣化Check用ファイル(*.rkbn)|*.rkbn"
        OpenFileDialog1.FileName = ""

        rc = OpenFileDialog1.ShowDialog()

        'ＯＫボタンがクリックされた時
        If rc = System.Windows.Forms.DialogResult.OK Then

            ' If data_read returns early for a missing file, the form stays cleared.
            Call FileSinki()
            Call data_read()
            DATADRIVE = ""
            ' Uses the same path split as savefile, but here FileName keeps the name with its
            ' extension.
            Fp = Replace(OpenFileDialog1.FileName, "/", "\")

            For i = 0 To 10                                                     ' i = 0 To 9 から  2013/3/8
                If (InStr(Fp, "\") > 0) Then
                    DATADRIVE = DATADRIVE & Microsoft.VisualBasic.Left(Fp, InStr(Fp, "\"))
                    Fp = Mid$(Fp, InStr(Fp, "\") + 1)
                Else
                    Exit For
                End If


            Next i
            DATADRIVE = Microsoft.VisualBasic.Left(DATADRIVE, Len(DATADRIVE) - 1)
            FileName = Fp

            Me.Text = "劣化Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)

        End If

        ' The controls are enabled again whether or not a file was chosen.
        GroupBox3.Enabled = True
        ToolStrip1.Enabled = True


    End Sub

    Private Sub ToolStrip保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip保存.Click
        Dim rc As DialogResult
        Dim DirCode As String = ""

        ' Without YukoKigenChk2 this handler shows a message and returns before disabling
        ' anything.
        If YukoKigenChk2 Then
        Else
            MessageBox.Show("性能表示計算仕様ではないので、保存できません。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        SaveFileDialog1.OverwritePrompt = True
        Call HyosiKomoku()

        GroupBox3.Enabled = False
        ToolStrip1.Enabled = False

        DirCode = KihonFolder

        If DATADRIVE = "" Then
            If System.IO.Directory.Exists(DirCode) Then
                SaveFileDialog1.InitialDirectory = DirCode
            Else
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            SaveFileDialog1.InitialDirectory = DATADRIVE
        End If

        SaveFileDialog1.Filter = "劣化Check用ファイル(*.rkbn)|*.rkbn"
        If FileName = "" Then
            SaveFileDialog1.FileName = ""
        Else
            ' Cuts everything from the first dot onward, so "plan.v2.rkbn" becomes "plan" before
            ' it is shown in the dialog.
            If InStr(FileName, ".") > 0 Then
                FileName = Microsoft.VisualBasic.Left(FileName, InStr(FileName, ".") - 1)
            End If
            SaveFileDialog1.FileName = FileName
        End If


        rc = SaveFileDialog1.ShowDialog()

        'ＯＫボタンがクリックされた時
        If rc = System.Windows.Forms.DialogResult.OK Then
            ' savefile reads SaveFileDialog1.FileName, so it must run only after the dialog has
            ' returned OK.
            Call savefile()
            Me.Text = "劣化Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)

        End If

        GroupBox3.Enabled = True
        ToolStrip1.Enabled = True

    End Sub

    ''' <summary>
    ''' A single handler serves all three radios. CheckedChanged fires for both the old and the new
    ''' radio, and the checked one decides RekkaTokyu.
    ''' </summary>
    Private Sub Radio劣化軽減等級_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio劣化軽減等級１.CheckedChanged, Radio劣化軽減等級２.CheckedChanged, Radio劣化軽減等級３.CheckedChanged

        If Radio劣化軽減等級１.Checked = True Then
            RekkaTokyu = 1
        End If
        If Radio劣化軽減等級２.Checked = True Then
            RekkaTokyu = 2
        End If
        If Radio劣化軽減等級３.Checked = True Then
            RekkaTokyu = 3
        End If

    End Sub

    ''' <summary>
    ''' Disables the main controls while the designer form is shown; this handler leaves them
    ''' disabled.
    ''' </summary>
    Private Sub Button設計者選択_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設計者選択.Click

        ToolStrip1.Enabled = False
        GroupBox3.Enabled = False
        sekeisya.Show()

    End Sub

    ''' <summary>
    ''' Reads a stored value from the registry, decodes it and abeKbPw from Base64 as UTF-8 text,
    ''' and enables saving only when the last three characters of the value match.
    ''' </summary>
    Private Sub PswKakunin()

        Dim data() As Byte
        Dim Pos As Integer
        Dim WorkStr As String

        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
        If PASSWORD1 = "" Then
        Else
            data = System.Convert.FromBase64String(PASSWORD1)
            PASSWORD1 = System.Text.Encoding.UTF8.GetString(data)

            data = System.Convert.FromBase64String(abeKbPw)
            abeKbPw = System.Text.Encoding.UTF8.GetString(data)

            WorkStr = abeKbPw
            abeKbPw = ""
            '2バイトずつ区切りコードに戻し、文字コードリストの文字に変換
            For Pos = 1 To Len(WorkStr) Step 2
                ' Each two-character chunk is read as a decimal character code; for example, "65"
                ' becomes ChrW(65), which is "A".
                abeKbPw = abeKbPw & ChrW(Mid(WorkStr, Pos, 2))
            Next
        End If

        ' An empty registry value always fails this test, which shows the restriction message and
        ' leaves YukoKigenChk2 false.
        If Not PASSWORD1 = "" And Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
            YukoKigenChk2 = True
        Else
            MessageBox.Show("体験版・一般壁量計算版の制限について" & vbCr & vbCr & _
                            "１．DATAの保存は出来ません。" & vbCr & "２．印刷は、プレビュー出来ますが、" & vbCr & "　　プリンターに印刷は、出来ません。", "体験版・一般壁量計算版の制限", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Replaces each of the three registry-location strings in place with its Base64-decoded UTF-8
    ''' text.
    ''' </summary>
    Private Sub VsmTkb()

        Dim data() As Byte

        RG1REED = "S2FiZUNoazU="
        RG2REED = "UHNXb3Jk"
        RG3REED = "TW9qaXJldHU="

        data = System.Convert.FromBase64String(RG1REED)
        RG1REED = System.Text.Encoding.UTF8.GetString(data)

        data = System.Convert.FromBase64String(RG2REED)
        RG2REED = System.Text.Encoding.UTF8.GetString(data)

        data = System.Convert.FromBase64String(RG3REED)
        RG3REED = System.Text.Encoding.UTF8.GetString(data)

    End Sub

End Class
