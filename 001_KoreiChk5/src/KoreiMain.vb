''' <summary>
''' Main form of the checking tool. It restores window position and data folder from a binary
''' settings file, takes over project and designer fields passed in through a one-shot work file,
''' and lets the user clear, load, save and print a project. The project's fields and selected grade
''' (1 to 5) are held in the text boxes, the shared Komoku array and KoreiTokyu. Loading and saving
''' use one fixed Object-array layout, so savefile and data_read must always change together. Saving
''' is allowed only when YukoKigenChk2 is set, and the SekeiFormChk and InsatuFormChk flags tell
''' Activated and FormClosing which modeless child form to bring forward or close.
''' </summary>
Public Class KoreiMain
    Private Sub KoreiMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Mycode As String = ""
        Dim FilePath As String = ""                                                 '書込んだファイル場所
        Dim FILENAME As String = ""

        Dim WCHK() As String                                                        'ワーク
        Dim k As Integer

        VERSION = "1.01"
        ' The base folder under My Documents is created on first run; the settings file, load
        ' dialog and save dialog all fall back to it.
        KihonFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\壁Check5"
        If System.IO.Directory.Exists(KihonFolder) Then
        Else
            System.IO.Directory.CreateDirectory(KihonFolder)
        End If

        ' With no settings file the defaults from 初期環境設定 fill KankyoSettei. Otherwise the whole
        ' array is read back in the same binary layout that FormClosing writes.
        If Dir$(KihonFolder & "\性能環境設定.dat") = "" Then
            初期環境設定()
        Else
            FileOpen(1, KihonFolder & "\性能環境設定.dat", OpenMode.Binary, OpenAccess.Read)
            FileGet(1, KankyoSettei)
            FileClose(1)
        End If

        ' This must run after KankyoSettei is filled, whichever branch filled it, because it moves
        ' the form and sets DATADRIVE and the print globals from that array.
        Call 環境設定読込()

        SekeiFormChk = False
        InsatuFormChk = False
        FileSinki()

        ' A SeinoWORKCHK.DAT in the Templates folder is a hand-over file. Its first twelve lines
        ' fill the project and designer fields in the order shown, and the file is then deleted so
        ' the values are applied only once.
        Mycode = Environment.GetFolderPath(Environment.SpecialFolder.Templates)
        If System.IO.Directory.Exists(Mycode) Then
            Mycode = Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\SeinoWORKCHK.DAT"
            FilePath = Dir$(Mycode)
            If FilePath = "" Then
            Else
                ' WCHK holds indices 0 to 15, so the loop can read at most sixteen lines.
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

        YukoKigenChk2 = False

        ' When Ka5HspCk2.exe sits next to the program, saving is unlocked without any registry
        ' check. Otherwise VsmTkb must run before PswKakunin, because PswKakunin uses the RG names
        ' it sets as GetSetting arguments.
        If Dir$(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then
            YukoKigenChk2 = True
        Else

            Call VsmTkb()                                                           ' パスワードの記憶場所を決める為   2013/3/4

            Call PswKakunin()                                                       ' h25.05.04 PswKakunin を最後に・・・い
        End If

    End Sub

    Private Sub KoreiMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim rc As DialogResult

        ' Button2 (No) is the default, so pressing Enter does not close the form.
        rc = MessageBox.Show("終了します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If (rc = System.Windows.Forms.DialogResult.Yes) Then

            ' Only window position and the last data folder are refreshed before the whole
            ' settings array is written back. The other entries keep the values loaded at startup.
            KankyoSettei(0) = Me.Left
            KankyoSettei(1) = Me.Top
            KankyoSettei(10) = DATADRIVE
            FileOpen(1, KihonFolder & "\性能環境設定.dat", OpenMode.Binary, OpenAccess.Write)
            FilePut(1, KankyoSettei)
            FileClose(1)

            ' The flags record which child form is open, so only an open form is closed.
            If InsatuFormChk Then insatu.Close()
            If SekeiFormChk Then sekeisya.Close()
        Else
            e.Cancel = True
        End If

    End Sub

    Private Sub KoreiMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' If both child flags are set, the designer form wins and is the one brought to front.
        If SekeiFormChk Then
            sekeisya.BringToFront()
        ElseIf InsatuFormChk Then
            insatu.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' This resets the form to a blank project: all twelve text fields are cleared, grade 1 is
    ''' selected and the title drops any project name.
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

        Radio高齢者等級１.Checked = True

        ' This is set directly as well, because checking a radio that is already checked raises no
        ' CheckedChanged and would leave KoreiTokyu unchanged.
        KoreiTokyu = 1
        Me.Text = "高齢Ｃｈｅｃｋ５ ver" & VERSION

    End Sub

    ''' <summary>
    ''' This copies the text boxes into Komoku using a fixed index map that is not in screen order.
    ''' For example, the site goes to 8, the date to 9 and address 2 to 10. The print and save paths
    ''' read Komoku afterwards.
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

        Dim Fp As String

        ' The file image is a 2101-slot Object array. Slots 0, 1, 5 and 6 are header text, 8 and 9
        ' hold Komoku 10 and 11, and 10 to 19 hold Komoku 0 to 9. Slot 21 holds the grade and 60
        ' to 64 the radio states; data_read reads the same slots back.
        Dim data(2100) As Object
        Dim FilePath As String = ""
        Dim DirCode As String = ""
        Dim Mycode As String = ""

        Dim i As Integer

        data(0) = "高齢Ｃｈｅｃｋ５"     ' 初期起動で使用する。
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

        ' Komoku(i) lands in data(i + 10); for example, the site in Komoku(8) is stored at
        ' data(18).
        For i = 0 To 9
            data(i + 10) = Komoku(i)
        Next i
        data(8) = Komoku(10)
        data(9) = Komoku(11)

        'チェックした項目
        data(21) = KoreiTokyu

        data(60) = Radio高齢者等級１.Checked
        data(61) = Radio高齢者等級２.Checked
        data(62) = Radio高齢者等級３.Checked
        data(63) = Radio高齢者等級４.Checked
        data(64) = Radio高齢者等級５.Checked

        DirCode = ""
        DirCode = SaveFileDialog1.FileName
        DATADRIVE = ""
        Fp = Replace(SaveFileDialog1.FileName, "/", "\")
        ' This splits the chosen path at backslashes (Mono's "/" turned into "\" above) into folder
        ' and file name. For example, "C:\a\b.ekbn" gives DATADRIVE "C:\a\" and Fp "b.ekbn".
        For i = 0 To 10
            If (InStr(Fp, "\") > 0) Then
                DATADRIVE = DATADRIVE & Microsoft.VisualBasic.Left(Fp, InStr(Fp, "\"))
                Fp = Mid(Fp, InStr(Fp, "\") + 1)
            Else
                Exit For
            End If
        Next i
        ' This trims the trailing backslash, so DATADRIVE becomes a plain folder such as "C:\a"
        ' and can seed the next dialog's InitialDirectory.
        DATADRIVE = Microsoft.VisualBasic.Left(DATADRIVE, Len(DATADRIVE) - 1)
        FileName = System.IO.Path.GetFileName(Fp)


        ' An existing target is deleted first, so the copy below replaces it rather than failing.
        FilePath = Dir$(DirCode)
        If FilePath = "" Then
        Else
            Kill(DirCode)
        End If

        Mycode = Environment.GetFolderPath(Environment.SpecialFolder.Templates)
        If System.IO.Directory.Exists(Mycode) Then
            ' When the Templates folder exists, the array is written there under the same file
            ' name, copied to the chosen path, and the temporary file is then removed. Otherwise
            ' it is written straight to the chosen path.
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

    Private Sub data_read()
        Dim ZWork(2100) As Object
        Dim FilePath As String = ""
        Dim i As Integer

        Cursor.Current = Cursors.WaitCursor

        FilePath = OpenFileDialog1.FileName

        ' A missing file only shows a notice, so the fields keep the blank state that FileSinki
        ' set in the caller.
        If Dir$(FilePath, FileAttribute.Normal) = "" Then
            Cursor.Current = Cursors.Default
            MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read)
        ' Finally closes channel 1 even when FileGet throws on a file whose layout does not match.
        Try
            FileGet(1, ZWork)
        Finally
            FileClose(1)
        End Try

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

        ' The grade is restored before the radios. Setting a radio fires CheckedChanged, which
        ' recomputes KoreiTokyu from whichever radio is checked.
        KoreiTokyu = ZWork(21)

        Radio高齢者等級１.Checked = ZWork(60)
        Radio高齢者等級２.Checked = ZWork(61)
        Radio高齢者等級３.Checked = ZWork(62)
        Radio高齢者等級４.Checked = ZWork(63)
        Radio高齢者等級５.Checked = ZWork(64)

    End Sub

    ''' <summary>
    ''' These are the defaults written on first run. Position 0,0 and an empty data folder mean the
    ''' dialogs start in the base folder. Index 21 holds 1 and index 22 holds 0, and these feed
    ''' DATEinsatuCHK and DATEinsatu.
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
        ' Val turns the stored strings into numbers, and an empty or non-numeric entry becomes 0.
        Me.Left = Val(KankyoSettei(0))
        Me.Top = Val(KankyoSettei(1))
        DATADRIVE = KankyoSettei(10)
        Pinsatu = KankyoSettei(20)
        DATEinsatuCHK = Val(KankyoSettei(21))
        DATEinsatu = Val(KankyoSettei(22))
        InsatuFont = KankyoSettei(25)
    End Sub

    Private Sub ToolStrip印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip印刷.Click

        Call HyosiKomoku()

        Me.Text = "高齢Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)

        ' The main controls stay disabled while the print form is shown, so the project cannot
        ' change under it.
        GroupBox3.Enabled = False
        ToolStrip1.Enabled = False

        insatu.Show()

    End Sub

    Private Sub ToolStrip新規_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip新規.Click
        Dim rc As DialogResult

        ' Unlike closing, the default here is Yes (Button1).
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

        ' The dialog starts in the last used data folder. When none is recorded it starts in the
        ' base folder, or in My Documents if the base folder is gone.
        If DATADRIVE = "" Then
            If System.IO.Directory.Exists(DirCode) Then
                OpenFileDialog1.InitialDirectory = DirCode
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            OpenFileDialog1.InitialDirectory = DATADRIVE
        End If

        OpenFileDialog1.Filter = "高齢Check用ファイル(*.ekbn)|*.ekbn"
        OpenFileDialog1.FileName = ""

        rc = OpenFileDialog1.ShowDialog()

        'ＯＫボタンがクリックされた時
        If rc = System.Windows.Forms.DialogResult.OK Then

            ' Clearing first means any slot the file leaves empty shows blank instead of the
            ' previous project's value.
            Call FileSinki()
            Call data_read()
            DATADRIVE = ""
            Fp = Replace(OpenFileDialog1.FileName, "/", "\")

            ' The path is split the same way as in savefile, peeling off at most eleven
            ' separators. For example, "D:\work\x.ekbn" leaves DATADRIVE "D:\work" and FileName
            ' "x.ekbn".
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

            Me.Text = "高齢Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)

        End If

        ' This re-enables the controls on both OK and Cancel.
        GroupBox3.Enabled = True
        ToolStrip1.Enabled = True


    End Sub

    Private Sub ToolStrip保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip保存.Click
        Dim rc As DialogResult
        Dim DirCode As String = ""

        ' Without the unlock flag nothing is written, and the dialog is never shown.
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

        SaveFileDialog1.Filter = "高齢Check用ファイル(*.ekbn)|*.ekbn"
        If FileName = "" Then
            SaveFileDialog1.FileName = ""
        Else
            ' The text from the first dot onward is removed before it is offered as the default
            ' name, so "plan.v2.ekbn" is proposed as "plan".
            If InStr(FileName, ".") > 0 Then
                FileName = Microsoft.VisualBasic.Left(FileName, InStr(FileName, ".") - 1)
            End If
            SaveFileDialog1.FileName = FileName
        End If


        rc = SaveFileDialog1.ShowDialog()

        'ＯＫボタンがクリックされた時
        If rc = System.Windows.Forms.DialogResult.OK Then
            Call savefile()
            Me.Text = "高齢Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)

        End If

        GroupBox3.Enabled = True
        ToolStrip1.Enabled = True

    End Sub

    ''' <summary>
    ''' This one handler serves all five radios. It reads the radio states rather than the sender,
    ''' so the events from the unchecked and the newly checked radio both leave the same grade.
    ''' </summary>
    Private Sub Radio高齢者等級_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio高齢者等級１.CheckedChanged, Radio高齢者等級２.CheckedChanged, Radio高齢者等級３.CheckedChanged, Radio高齢者等級４.CheckedChanged, Radio高齢者等級５.CheckedChanged

        If Radio高齢者等級１.Checked = True Then
            KoreiTokyu = 1
        End If
        If Radio高齢者等級２.Checked = True Then
            KoreiTokyu = 2
        End If
        If Radio高齢者等級３.Checked = True Then
            KoreiTokyu = 3
        End If
        If Radio高齢者等級４.Checked = True Then
            KoreiTokyu = 4
        End If
        If Radio高齢者等級５.Checked = True Then
            KoreiTokyu = 5
        End If

    End Sub

    Private Sub Button設計者選択_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設計者選択.Click

        ' The main controls are disabled while the designer selection form is open.
        ToolStrip1.Enabled = False
        GroupBox3.Enabled = False
        sekeisya.Show()

    End Sub

    Private Sub PswKakunin()

        Dim data() As Byte
        Dim Pos As Integer
        Dim WorkStr As String

        ' An empty registry value skips decoding and falls through to the restriction notice.
        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
        If PASSWORD1 = "" Then
        Else
            ' The stored value is Base64 of UTF-8 text. abeKbPw is likewise Base64, and its
            ' decoded text is read as two-digit decimal character codes.
            data = System.Convert.FromBase64String(PASSWORD1)
            PASSWORD1 = System.Text.Encoding.UTF8.GetString(data)

            data = System.Convert.FromBase64String(abeKbPw)
            abeKbPw = System.Text.Encoding.UTF8.GetString(data)

            WorkStr = abeKbPw
            abeKbPw = ""
            '2バイトずつ区切りコードに戻し、文字コードリストの文字に変換
            For Pos = 1 To Len(WorkStr) Step 2
                abeKbPw = abeKbPw & ChrW(Mid(WorkStr, Pos, 2))
            Next
        End If

        ' Saving is unlocked only when the last three characters of the stored value equal the
        ' decoded key.
        If Not PASSWORD1 = "" And Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
            YukoKigenChk2 = True
        Else
            MessageBox.Show("体験版・一般壁量計算版の制限について" & vbCr & vbCr & _
                            "１．DATAの保存は出来ません。" & vbCr & "２．印刷は、プレビュー出来ますが、" & vbCr & "　　プリンターに印刷は、出来ません。", "体験版・一般壁量計算版の制限", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' This decodes the three Base64 constants into the application, section and key names that
    ''' PswKakunin passes to GetSetting.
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
