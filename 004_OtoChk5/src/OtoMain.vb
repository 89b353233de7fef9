' Edits a project's cover details and four directional grades (east, south, west, north, each 1 to
' 3 from three radio buttons), and saves and loads them as one binary object array in .okbn files.
' Load restores the window position and settings from 性能環境設定.dat in a Documents subfolder,
' pre-fills the text boxes from SeinoWORKCHK.DAT in the Templates folder and deletes it, then
' decides whether saving is allowed. Handlers communicate through variables held outside the form,
' such as Komoku, the Tokyu values, DATADRIVE, FileName, KankyoSettei and the child-form flags.
' HyosiKomoku must run before printing or saving so that Komoku and ZentaiTokyu match the screen.
Imports System.IO

Public Class OtoMain

    Private Sub OtoMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim DB1 As String = ""
        Dim DB11 As String = ""
        Dim DB14 As String = ""

        ' VERSION must be set before FileSinki runs, because FileSinki puts it in the title bar;
        ' savefile also writes it into FileData(1).
        VERSION = "1.01"
        KihonFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\壁Check5"
        If Directory.Exists(KihonFolder) Then
        Else
            Directory.CreateDirectory(KihonFolder)
        End If

        ' When the settings file is missing, 初期環境設定 fills in defaults; otherwise the whole
        ' KankyoSettei array is read back in binary. Either way, 環境設定読込 then applies it, so this
        ' order must be kept.
        If Dir(KihonFolder & "\性能環境設定.dat", FileAttribute.Normal) = "" Then
            初期環境設定()
        Else
            ' Every file in this form uses file number 1, so each open must be closed before the
            ' next one.
            FileOpen(1, KihonFolder & "\性能環境設定.dat", OpenMode.Binary, OpenAccess.Read)
            FileGet(1, KankyoSettei)
            FileClose(1)
        End If
        環境設定読込()

        ' Both flags start False before any child form is shown, because Activated and FormClosing
        ' test them.
        SekeiFormChk = False
        InsatuFormChk = False
        ' Clearing runs first, so the hand-off file below can overwrite only the fields it
        ' carries.
        FileSinki()

        DB1 = Environment.GetFolderPath(Environment.SpecialFolder.Templates)

        If Directory.Exists(DB1) Then
            DB1 = Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\SeinoWORKCHK.DAT"
            DB14 = Dir(DB1, FileAttribute.Normal)
            If DB14 = "" Then
            Else
                ' Lines are read into indexes 0 to 15, and only the first 12 are used. A shorter
                ' file leaves later entries Nothing, which shows as an empty box.
                Dim tmp(15) As String
                Dim i As Integer

                FileOpen(1, DB1, OpenMode.Input)
                i = 0
                Do Until EOF(1)
                    tmp(i) = LineInput(1)
                    i = i + 1
                Loop
                FileClose(1)
                Text工事名称.Text = tmp(0)
                Text工事場所.Text = tmp(1)
                Text提出年月日.Text = tmp(2)
                Text設計郵便番号.Text = tmp(3)
                Text設計住所１.Text = tmp(4)
                Text設計住所２.Text = tmp(5)
                Text設計事務所登録.Text = tmp(6)
                Text設計事務所名１.Text = tmp(7)
                Text設計事務所名２.Text = tmp(8)
                Text設計資格.Text = tmp(9)
                Text設計氏名.Text = tmp(10)
                Text設計電話番号.Text = tmp(11)

                ' Deleting the file after reading makes this pre-fill happen once only.
                Kill(DB1)
            End If
        End If

        ' Saving is allowed outright when Ka5HspCk2.exe sits beside the executable. Otherwise
        ' VsmTkb must run before PswKakunin, which reads the registry names that VsmTkb sets.
        YukoKigenChk2 = False
        If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) = "" Then
            Call VsmTkb()
            Call PswKakunin()
        Else
            YukoKigenChk2 = True
        End If

    End Sub

    Private Sub OtoMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Dim Answer As Integer


        ' Button2 (No) is the default, so pressing Enter keeps the form open.
        Answer = MessageBox.Show("終了します。" & Chr(13) & Chr(13) & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Answer = MsgBoxResult.Yes Then

            ' The position is stored here and read back with Val in 環境設定読込. Slot 10 keeps the
            ' folder of the last file opened or saved.
            KankyoSettei(0) = Left
            KankyoSettei(1) = Top
            KankyoSettei(10) = DATADRIVE

            ' This binary write mirrors the FileGet in Load, so both must keep the same array.
            FileOpen(1, KihonFolder & "\性能環境設定.dat", OpenMode.Binary, OpenAccess.Write)
            FilePut(1, KankyoSettei)
            FileClose(1)

            ' A child form is closed only when its flag says it is open.
            If InsatuFormChk Then
                insatu.Close()
            End If
            If SekeiFormChk Then
                sekeisya.Close()
            End If
        Else
            ' Cancelling the event keeps the form and its unsaved data.
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' When the main form is activated, an open child form is brought back in front. sekeisya takes
    ''' precedence if both flags are set.
    ''' </summary>
    Private Sub OtoMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If SekeiFormChk = True Then
            sekeisya.BringToFront()
        ElseIf InsatuFormChk Then
            insatu.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Resets the screen to a blank project. Each Tokyu value is set to 1 to match radio button １,
    ''' which is checked in each group.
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

        Radio東開口１.Checked = True
        Radio南開口１.Checked = True
        Radio西開口１.Checked = True
        Radio北開口１.Checked = True

        HigasiTokyu = 1
        NisiTokyu = 1
        MinamiTokyu = 1
        KitaTokyu = 1

        ' The title drops any work name added after a load or save.
        Text = "音Ｃｈｅｃｋ５ ver" & VERSION

    End Sub

    ''' <summary>
    ''' Copies the text boxes into fixed Komoku slots (0 work name, 8 site, 9 date, 1–7 designer, 10
    ''' and 11 second lines). It also sets ZentaiTokyu to the lowest of the four grades; for
    ''' example, east 2, south 3, west 1 and north 2 give 1.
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


        ZentaiTokyu = HigasiTokyu
        If MinamiTokyu < ZentaiTokyu Then
            ZentaiTokyu = MinamiTokyu
        End If
        If NisiTokyu < ZentaiTokyu Then
            ZentaiTokyu = NisiTokyu
        End If
        If KitaTokyu < ZentaiTokyu Then
            ZentaiTokyu = KitaTokyu
        End If

    End Sub

    ''' <summary>
    ''' Builds a 2101-element Object array in a fixed layout. Index 0 is the title and 1 the
    ''' version; 8–19 hold Komoku; 21–25 hold the grades; 60–62, 70–72, 80–82 and 90–92 hold the
    ''' radio states. data_read reads the same indexes, so both must change together.
    ''' </summary>
    Private Sub savefile()

        Dim i As Integer
        Dim DB11 As String
        Dim DB12 As String
        Dim FileData(2100) As Object


        DB11 = ""
        DB12 = ""

        FileData(0) = "音Ｃｈｅｃｋ５"
        FileData(1) = VERSION
        FileData(5) = "hoshino_k_s_b"
        FileData(6) = "Copyright(C) Taro_Yamada"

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


        ' Komoku(0..9) goes to FileData(10..19), and the two second lines go to slots 8 and 9.
        For i = 0 To 9
            FileData(i + 10) = Komoku(i)
        Next i
        FileData(8) = Komoku(10)
        FileData(9) = Komoku(11)

        FileData(21) = HigasiTokyu
        FileData(22) = MinamiTokyu
        FileData(23) = NisiTokyu
        FileData(24) = KitaTokyu
        ' ZentaiTokyu is not recomputed here. It relies on HyosiKomoku, which ToolStrip保存 calls
        ' before the dialog.
        FileData(25) = ZentaiTokyu

        FileData(60) = Radio東開口１.Checked
        FileData(61) = Radio東開口２.Checked
        FileData(62) = Radio東開口３.Checked

        FileData(70) = Radio南開口１.Checked
        FileData(71) = Radio南開口２.Checked
        FileData(72) = Radio南開口３.Checked

        FileData(80) = Radio西開口１.Checked
        FileData(81) = Radio西開口２.Checked
        FileData(82) = Radio西開口３.Checked

        FileData(90) = Radio北開口１.Checked
        FileData(91) = Radio北開口２.Checked
        FileData(92) = Radio北開口３.Checked

        Dim DB1 As String = ""
        Dim atai As String
        Dim atai2 As Integer

        DB1 = SaveFileDialog1.FileName
        DATADRIVE = ""
        atai = Replace(SaveFileDialog1.FileName, "/", "\")
        ' This splits the chosen path ("/" made "\" above) at up to 11 backslashes. For example, "C:\a\b.okbn" leaves
        ' DATADRIVE = "C:\a\" and atai = "b.okbn". Anything past the 11th backslash stays in atai.
        For atai2 = 0 To 10
            If InStr(atai, "\") > 0 Then
                DATADRIVE = DATADRIVE & Strings.Left(atai, InStr(atai, "\"))
                atai = Mid(atai, InStr(atai, "\") + 1)
            Else
                Exit For
            End If
        Next
        ' Removes the trailing backslash, so "C:\a\" becomes "C:\a", which later serves as the
        ' dialogs' initial directory.
        DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)

        FileName = Path.GetFileName(atai)
        ' Any existing target is deleted first; the overwrite was already confirmed through
        ' OverwritePrompt.
        DB11 = Dir(DB1, FileAttribute.Normal)
        If DB11 = "" Then
        Else
            Kill(DB1)
        End If
        ' When the Templates folder exists, the array is written there under the same file name,
        ' copied to the chosen path, and the temporary copy removed. Otherwise it is written
        ' straight to the chosen path.
        DB12 = Environment.GetFolderPath(Environment.SpecialFolder.Templates)
        If Directory.Exists(DB12) Then
            DB12 = Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\" & FileName
            FileOpen(1, DB12, OpenMode.Binary, OpenAccess.Write)
            ' FileGet in data_read must read into an array of the same size for the positions to
            ' line up.
            FilePut(1, FileData)
            FileClose(1)
            FileCopy(DB12, DB1)
            Kill(DB12)
        Else

            FileOpen(1, DB1, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, FileData)
            FileClose(1)
        End If

    End Sub

    ''' <summary>
    ''' Reverses savefile. It checks that the chosen file exists, reads the whole array, and maps
    ''' each index back to Komoku, the grades and the radio buttons.
    ''' </summary>
    Private Sub data_read()

        Dim i As Integer
        Dim FileData(2100) As Object
        Dim tmp As String


        tmp = ""


        Cursor.Current = Cursors.WaitCursor

        tmp = OpenFileDialog1.FileName
        If Dir(tmp, FileAttribute.Normal) = "" Then
            Cursor.Current = Cursors.Default
            MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read)
        ' Finally releases file number 1 even if FileGet throws; the exception still propagates.
        Try
            FileGet(1, FileData)
        Finally
            FileClose(1)
        End Try

        ' This mapping is the exact inverse of savefile: slots 8 and 9 go to Komoku 10 and 11, and
        ' slots 10–19 go to Komoku 0–9.
        Komoku(10) = FileData(8)
        Komoku(11) = FileData(9)
        For i = 0 To 9
            Komoku(i) = FileData(i + 10)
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

        HigasiTokyu = FileData(21)
        MinamiTokyu = FileData(22)
        NisiTokyu = FileData(23)
        KitaTokyu = FileData(24)
        ' ZentaiTokyu is taken from the file rather than recomputed from the four grades.
        ZentaiTokyu = FileData(25)

        ' Setting Checked fires the CheckedChanged handlers, which set each Tokyu again from the
        ' checked button, so the grades end up matching the radios.
        Radio東開口１.Checked = FileData(60)
        Radio東開口２.Checked = FileData(61)
        Radio東開口３.Checked = FileData(62)

        Radio南開口１.Checked = FileData(70)
        Radio南開口２.Checked = FileData(71)
        Radio南開口３.Checked = FileData(72)

        Radio西開口１.Checked = FileData(80)
        Radio西開口２.Checked = FileData(81)
        Radio西開口３.Checked = FileData(82)

        Radio北開口１.Checked = FileData(90)
        Radio北開口２.Checked = FileData(91)
        Radio北開口３.Checked = FileData(92)

    End Sub

    ''' <summary>
    ''' Defaults are position 0,0, no last folder, and numeric values in slots 21 and 22. 環境設定読込
    ''' reads slots 0, 1, 21 and 22 through Val.
    ''' </summary>
    Private Sub 初期環境設定()
        KankyoSettei(0) = "0"
        KankyoSettei(1) = "0"
        KankyoSettei(10) = ""
        KankyoSettei(20) = ""
        KankyoSettei(21) = 1
        KankyoSettei(22) = 0
        KankyoSettei(24) = ""
        KankyoSettei(25) = "ＭＳ ゴシック"
    End Sub

    ''' <summary>
    ''' Applies the settings array to the form and to shared variables. Slot 24 is set by 初期環境設定 but
    ''' not read here.
    ''' </summary>
    Private Sub 環境設定読込()
        Left = Val(KankyoSettei(0))
        Top = Val(KankyoSettei(1))
        DATADRIVE = KankyoSettei(10)
        Pinsatu = KankyoSettei(20)
        DATEinsatuCHK = Val(KankyoSettei(21))
        DATEinsatu = Val(KankyoSettei(22))
        InsatuFont = KankyoSettei(25)
    End Sub

    Private Sub ToolStrip印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip印刷.Click

        ' Refreshes Komoku and ZentaiTokyu so the print form works from the current screen.
        Call HyosiKomoku()

        Text = "音Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)

        ' The controls stay disabled while insatu is shown; nothing in this handler enables them
        ' again.
        GroupBox3.Enabled = False
        ToolStrip1.Enabled = False

        insatu.Show()

    End Sub

    Private Sub ToolStrip新規_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip新規.Click
        Dim Answer As Integer
        ' Here Button1 (Yes) is the default, unlike the closing prompt.
        Answer = MessageBox.Show("新規作成します。" & Chr(13) & "入力されたＤＡＴＡは、全てクリアします。" & Chr(13) & Chr(13) & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If Answer = MsgBoxResult.Yes Then
            Call FileSinki()
        End If
    End Sub

    Private Sub ToolStrip読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip読込.Click

        Dim DB1 As String = ""
        Dim Answer As DialogResult

        Dim atai As String
        Dim atai2 As Integer

        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True
        GroupBox3.Enabled = False
        ToolStrip1.Enabled = False

        DB1 = KihonFolder

        ' The dialog opens in the last used folder, else the base folder, else Documents.
        If DATADRIVE = "" Then
            If Directory.Exists(DB1) Then
                OpenFileDialog1.InitialDirectory = DB1
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            OpenFileDialog1.InitialDirectory = DATADRIVE
        End If

        OpenFileDialog1.Filter = "音Check用ファイル(*.okbn)|*.okbn"
        OpenFileDialog1.FileName = ""
        Answer = OpenFileDialog1.ShowDialog
        If Answer = DialogResult.OK Then
            ' The form is cleared first, so if data_read stops because the file is missing, the
            ' form remains blank.
            FileSinki()
            data_read()

            ' This is the same backslash split as in savefile, but FileName keeps the extension
            ' here.
            DATADRIVE = ""
            atai = Replace(OpenFileDialog1.FileName, "/", "\")
            For atai2 = 0 To 10
                If InStr(atai, "\") > 0 Then
                    DATADRIVE = DATADRIVE & Strings.Left(atai, InStr(atai, "\"))
                    atai = Mid(atai, InStr(atai, "\") + 1)
                Else
                    Exit For
                End If
            Next
            DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)
            FileName = atai

            Text = "音Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)

        End If

        ' The controls are enabled again whether the dialog was confirmed or cancelled.
        GroupBox3.Enabled = True
        ToolStrip1.Enabled = True

    End Sub

    Private Sub ToolStrip保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip保存.Click

        Dim Answer As DialogResult
        Dim DB1 As String = ""

        ' Without the licence flag set in Load, saving stops with a message.
        If YukoKigenChk2 Then
        Else
            MessageBox.Show("性能表示計算仕様ではないので、保存できません。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        SaveFileDialog1.OverwritePrompt = True
        ' Computing here keeps ZentaiTokyu and Komoku(0) current for savefile and for the title
        ' update.
        Call HyosiKomoku()

        GroupBox3.Enabled = False
        ToolStrip1.Enabled = False

        DB1 = KihonFolder

        If DATADRIVE = "" Then
            If Directory.Exists(DB1) Then
                SaveFileDialog1.InitialDirectory = DB1
            Else
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            SaveFileDialog1.InitialDirectory = DATADRIVE
        End If

        SaveFileDialog1.Filter = "音Check用ファイル(*.okbn)|*.okbn"
        ' The dialog proposes the previous name cut at its first dot, so "plan.v2.okbn" becomes
        ' "plan". FileName itself is shortened as well.
        If FileName = "" Then
            SaveFileDialog1.FileName = ""
        Else
            If InStr(FileName, ".") > 0 Then
                FileName = Strings.Left(FileName, InStr(FileName, ".") - 1)
            End If
            SaveFileDialog1.FileName = FileName
        End If
        Answer = SaveFileDialog1.ShowDialog
        If Answer = DialogResult.OK Then
            Call savefile()
            Text = "音Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)
        End If

        GroupBox3.Enabled = True
        ToolStrip1.Enabled = True

    End Sub

    ''' <summary>
    ''' All three buttons share this handler. It fires for the button being unchecked as well as the
    ''' one being checked, and only the checked one sets the grade, so switching from １ to ２ ends
    ''' with 2.
    ''' </summary>
    Private Sub Radio東開口_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio東開口２.CheckedChanged, Radio東開口１.CheckedChanged, Radio東開口３.CheckedChanged
        If Radio東開口１.Checked Then
            HigasiTokyu = 1
        End If
        If Radio東開口２.Checked Then
            HigasiTokyu = 2
        End If
        If Radio東開口３.Checked Then
            HigasiTokyu = 3
        End If
    End Sub

    Private Sub Radio西開口_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio西開口２.CheckedChanged, Radio西開口１.CheckedChanged, Radio西開口３.CheckedChanged
        If Radio西開口１.Checked Then
            NisiTokyu = 1
        End If
        If Radio西開口２.Checked Then
            NisiTokyu = 2
        End If
        If Radio西開口３.Checked Then
            NisiTokyu = 3
        End If
    End Sub

    Private Sub Radio南開口_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio南開口２.CheckedChanged, Radio南開口１.CheckedChanged, Radio南開口３.CheckedChanged
        If Radio南開口１.Checked Then
            MinamiTokyu = 1
        End If
        If Radio南開口２.Checked Then
            MinamiTokyu = 2
        End If
        If Radio南開口３.Checked Then
            MinamiTokyu = 3
        End If
    End Sub

    Private Sub Radio北開口_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio北開口２.CheckedChanged, Radio北開口１.CheckedChanged, Radio北開口３.CheckedChanged
        If Radio北開口１.Checked Then
            KitaTokyu = 1
        End If
        If Radio北開口２.Checked Then
            KitaTokyu = 2
        End If
        If Radio北開口３.Checked Then
            KitaTokyu = 3
        End If
    End Sub

    Private Sub Button設計者選択_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設計者選択.Click
        ToolStrip1.Enabled = False
        GroupBox3.Enabled = False
        sekeisya.Show()
    End Sub

    ''' <summary>
    ''' Reads a stored value from the registry using the names set by VsmTkb, with an empty default.
    ''' If a value is present, it is Base64-decoded to UTF-8 text; abeKbPw is decoded the same way
    ''' and then rebuilt from two-character numeric codes.
    ''' </summary>
    Private Sub PswKakunin()

        Dim work As String
        Dim i As Integer

        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
        If PASSWORD1 = "" Then
        Else
            Dim StringArray() As Byte = System.Convert.FromBase64String(PASSWORD1)
            PASSWORD1 = System.Text.Encoding.UTF8.GetString(StringArray)
            StringArray = System.Convert.FromBase64String(abeKbPw)
            abeKbPw = System.Text.Encoding.UTF8.GetString(StringArray)
            work = abeKbPw
            abeKbPw = ""
            ' Each pair of characters is converted to a number and then to a character, so "65"
            ' would become "A".
            For i = 1 To Len(work) Step 2
                abeKbPw = abeKbPw & ChrW(Mid(work, i, 2))
            Next
        End If
        ' The flag is set only when a value was found and its last three characters equal the
        ' rebuilt abeKbPw. Otherwise the trial restrictions are shown.
        If Not (PASSWORD1 = "") And Strings.Right(PASSWORD1, 3) = abeKbPw Then
            YukoKigenChk2 = True
        Else
            MessageBox.Show("体験版・一般壁量計算版の制限について" & Chr(13) & Chr(13) & "１．DATAの保存は出来ません。" & Chr(13) & "２．印刷は、プレビュー出来ますが、" & Chr(13) & "　　プリンターに印刷は、出来ません。", "体験版・一般壁量計算版の制限", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Sets the three registry names that PswKakunin passes to GetSetting by Base64-decoding fixed
    ''' strings into UTF-8, so it must run before PswKakunin.
    ''' </summary>
    Private Sub VsmTkb()
        RG1REED = "S2FiZUNoazU="
        RG2REED = "UHNXb3Jk"
        RG3REED = "TW9qaXJldHU="

        Dim DB1 As String
        Dim StringArray() As Byte
        DB1 = RG1REED
        StringArray = System.Convert.FromBase64String(DB1)
        RG1REED = System.Text.Encoding.UTF8.GetString(StringArray)

        DB1 = RG2REED
        StringArray = System.Convert.FromBase64String(DB1)
        RG2REED = System.Text.Encoding.UTF8.GetString(StringArray)

        DB1 = RG3REED
        StringArray = System.Convert.FromBase64String(DB1)
        RG3REED = System.Text.Encoding.UTF8.GetString(StringArray)
    End Sub

End Class
