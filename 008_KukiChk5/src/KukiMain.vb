' Sets up, resets, restores and saves the data of one project form whose state lives in shared
' values such as KankyoSettei, KihonFolder, DATADRIVE, Komoku and Gohan. On load it ensures the
' 壁Check5 folder exists, fills KankyoSettei from a binary settings file or from 初期環境設定, clears the
' screen with FileSinki, and then refills twelve text boxes from a leftover SeinoWORKCHK.DAT in
' the Templates folder, deleting that file afterwards. On a confirmed close it writes the window
' position and DATADRIVE back into the same settings file. savefile packs the text fields, shared
' building values, Gohan and checkbox states into fixed slots of an Object array and writes it
' with FilePut to the path chosen in SaveFileDialog1.
Imports System.IO

Partial Public Class KukiMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order matters: the folder must exist before the settings file is looked up, and
    ''' FileSinki must run before the leftover restore, or the restored text would be cleared again.
    ''' </summary>
    Private Sub KukiMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DataFile, DatDir, dirStr As String
        Dim list() As String
        Dim i As Integer

        DatDir = ""
        dirStr = ""
        DataFile = ""

        ' VERSION must be set before FileSinki, which puts it in the title bar; savefile also
        ' writes it to slot 1.
        VERSION = "1.01"

        '壁Check5フォルダ（無ければ作成）
        KihonFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\壁Check5"
        ' The Then branch is empty, so the folder is created only when it is missing.
        If IO.Directory.Exists(KihonFolder) Then
        Else
            IO.Directory.CreateDirectory(KihonFolder)
        End If

        '性能環境設定ファイル読込
        If Dir(KihonFolder & "\性能環境設定.dat") = "" Then
            '環境設定ファイルが無ければ作る
            Call 初期環境設定()
        Else
            'ファイルから 環境設定を読み込む
            FileOpen(1, KihonFolder & "\性能環境設定.dat", OpenMode.Binary, OpenAccess.Read)
            ' FileGet fills KankyoSettei from the record that FormClosing wrote with FilePut, so
            ' both sides must use the same array layout.
            FileGet(1, KankyoSettei)
            FileClose(1)
        End If
        ' 環境設定読込 runs in both branches, once KankyoSettei has been filled either from the file or
        ' by 初期環境設定.
        Call 環境設定読込()
        ' Activated and FormClosing use these flags to decide whether sekeisya and insatu may be
        ' touched.
        SekeiFormChk = False
        InsatuFormChk = False

        Call FileSinki()


        'テンプレートフォルダに既処理データが残っていれば読み込んで、再度処理
        DatDir = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates)
        If IO.Directory.Exists(DatDir) Then
            DatDir = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates) & "\SeinoWORKCHK.DAT"
            dirStr = Dir(DatDir)
            If dirStr <> "" Then
                ' list holds 16 entries, indices 0 to 15, but only the first twelve lines are
                ' copied into text boxes.
                ReDim list(15)
                FileOpen(1, DatDir, OpenMode.Input)
                i = 0
                Do Until EOF(1)
                    list(i) = LineInput(1)
                    i += 1
                Loop
                FileClose(1)
                Text工事名称.Text = list(0)
                Text工事場所.Text = list(1)
                Text提出年月日.Text = list(2)
                Text設計郵便番号.Text = list(3)
                Text設計住所１.Text = list(4)
                Text設計住所２.Text = list(5)
                Text設計事務所登録.Text = list(6)
                Text設計事務所名１.Text = list(7)
                Text設計事務所名２.Text = list(8)
                Text設計資格.Text = list(9)
                Text設計氏名.Text = list(10)
                Text設計電話番号.Text = list(11)
                ' Deleting the file after the restore means each leftover file is applied on one
                ' start only.
                Kill(DatDir)
            End If
        End If

        YukoKigenChk2 = False
        ' When Ka5HspCk2.exe sits beside the program, YukoKigenChk2 becomes True and both VsmTkb
        ' and PswKakunin are skipped; otherwise VsmTkb runs first and then PswKakunin.
        If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Then
            YukoKigenChk2 = True
        Else
            Call VsmTkb()
            '------------
            ' パスワード
            '------------
            Call PswKakunin()
        End If


    End Sub

    Private Sub KukiMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MessageBox.Show("終了します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            ' 性能環境設定ファイルにメイン画面の座標設定を保存
            KankyoSettei(0) = CStr(Me.Left)
            KankyoSettei(1) = CStr(Me.Top)
            KankyoSettei(10) = DATADRIVE

            '環境設定ファイル書き込み
            FileOpen(1, KihonFolder & "\性能環境設定.dat", OpenMode.Binary, OpenAccess.Write)
            FilePut(1, KankyoSettei)
            FileClose(1)

            ' A child form is closed only when its flag says it was opened.
            If InsatuFormChk = True Then insatu.Close()
            If SekeiFormChk = True Then sekeisya.Close()
        Else
            ' Answering No cancels the close, so the settings file is not written.
            e.Cancel = True
        End If
    End Sub

    Private Sub KukiMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' If both flags are set, only sekeisya is brought forward.
        If SekeiFormChk Then
            sekeisya.BringToFront()
        ElseIf InsatuFormChk Then
            insatu.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' FileSinki empties every overview text box, shows the first tab, and returns every checkbox,
    ''' radio button and group to its starting state.
    ''' </summary>
    Private Sub FileSinki()
        ' ファイルをクリアして新規にする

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
        TabControl1.SelectedTab = TabPage1

        '建築物の概要
        Check内装材イ.Checked = False
        Check内装材ロ.Checked = False
        Check内装材ハ.Checked = False
        ' The seven material checkboxes and their three radio rows start disabled, with radio 1
        ' checked for each material.
        Group特定木質建材.Enabled = False

        Checkパーティクル使用.Enabled = False
        CheckＭＤＦ使用.Enabled = False
        Check合板使用.Enabled = False
        Check構造用パネル使用.Enabled = False
        Checkフローリング使用.Enabled = False
        Check集成材使用.Enabled = False
        Check単板使用.Enabled = False
        Checkパーティクル使用.Checked = False
        CheckＭＤＦ使用.Checked = False
        Check合板使用.Checked = False
        Check構造用パネル使用.Checked = False
        Checkフローリング使用.Checked = False
        Check集成材使用.Checked = False
        Check単板使用.Checked = False
        Radioパーティクル１.Checked = True
        RadioＭＤＦ１.Checked = True
        Radio合板１.Checked = True
        Radio構造用１.Checked = True
        Radioフローリング１.Checked = True
        Radio集成材１.Checked = True
        Radio単板１.Checked = True
        Radioパーティクル１.Enabled = False
        RadioＭＤＦ１.Enabled = False
        Radio合板１.Enabled = False
        Radio構造用１.Enabled = False
        Radioフローリング１.Enabled = False
        Radio集成材１.Enabled = False
        Radio単板１.Enabled = False
        Radioパーティクル２.Enabled = False
        RadioＭＤＦ２.Enabled = False
        Radio合板２.Enabled = False
        Radio構造用２.Enabled = False
        Radioフローリング２.Enabled = False
        Radio集成材２.Enabled = False
        Radio単板２.Enabled = False
        Radioパーティクル３.Enabled = False
        RadioＭＤＦ３.Enabled = False
        Radio合板３.Enabled = False
        Radio構造用３.Enabled = False
        Radioフローリング３.Enabled = False
        Radio集成材３.Enabled = False
        Radio単板３.Enabled = False

        ' The default choice is 気密住宅以外, so that group is enabled and Group気密住宅 is disabled.
        Radio気密住宅以外.Checked = True
        Radio気密住以外自然.Checked = True

        Group気密住宅以外.Enabled = True
        Group気密住宅.Enabled = False
        Label気密住自然隙間面積.Text = ""
        Label自然給排気開口面積.Text = ""
        Text気密住機械排気天井高.Text = ""
        Label気密住機械排気住宅気積.Text = ""
        Label気密住機械排気換気量.Text = ""
        Text気密住宅床面積.Text = ""

        Radio気密住自然.Checked = True
        Radio気密住自然地域１.Checked = True
        Radio気密住自然隙間１.Checked = True
        Radio気密住機械給機.Checked = True
        Radio気密住機械排気隙間１.Checked = True


        Text気密住宅床面積.Enabled = False
        Label17.Enabled = False
        Label18.Enabled = False

        '換気設備設置の有無
        Check台所換気１.Checked = False
        Check台所換気２.Checked = False
        Check台所換気３.Checked = False
        Check浴室換気１.Checked = False
        Check浴室換気２.Checked = False
        Check浴室換気３.Checked = False
        Check便所換気１.Checked = False
        Check便所換気２.Checked = False
        Check便所換気３.Checked = False
        ' In each trio of ventilation checkboxes only the first one stays enabled; the second and
        ' third start disabled.
        Check台所換気２.Enabled = False
        Check台所換気３.Enabled = False
        Check浴室換気２.Enabled = False
        Check浴室換気３.Enabled = False
        Check便所換気２.Enabled = False
        Check便所換気３.Enabled = False

        ' Every one of the seven Gohan entries starts at 2 (等級２), the grade radio 1 checked above.
        ' savefile writes these to slots 50 to 56.
        For i As Integer = 0 To 6
            Gohan(i) = 2
        Next

        '初期表示 ******************************************************
        Me.Text = "空気Ｃｈｅｃｋ５ ver" & VERSION
    End Sub
    ''' <summary>
    ''' Komoku indices do not follow the field order: for example, 工事場所 goes to 8 and 設計住所２ goes to
    ''' 10. savefile repeats the same mapping.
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
        Dim j As Integer
        Dim flDRIVE As String
        ' The array has 2101 slots, 0 to 2100; any slot not assigned below stays Nothing.
        Dim outDAT(2100) As Object      'Putデータ
        Dim msg As String = ""
        Dim filenm As String = ""
        Dim chkstr As String = ""
        Dim dirstr As String = ""

        ' Slots 0, 1, 5 and 6 hold fixed header values.
        outDAT(0) = "空気Ｃｈｅｃｋ５"                      'idx=0文字固定
        outDAT(1) = VERSION                                 'idx=1文字固定
        outDAT(5) = "tallavel_a_d_o"                          'idx=5文字固定
        outDAT(6) = "Copyright(C) Fendetec_Lorritec"         'idx=6文字固定

        '工事概要画面情報取得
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

        ' Komoku 0 to 9 go to slots 10 to 19, so Komoku(9), the 提出年月日 text, lands in slot 19;
        ' Komoku 10 and 11 go to slots 8 and 9.
        For j = 0 To 9
            outDAT(j + 10) = Komoku(j)                          'idx 10〜idx19まで工事概要
        Next
        outDAT(8) = Komoku(10)
        outDAT(9) = Komoku(11)


        '建物の情報
        outDAT(21) = KimituJutaku
        outDAT(22) = KimituJutakuKanki
        outDAT(23) = KimituJutakuKankiTiiki
        outDAT(24) = KimituJutakuKankiSukima1
        outDAT(25) = KimituJutakuKankiSukima2
        outDAT(26) = KimituJutakuGaiKanki
        outDAT(27) = YukaMenseki
        outDAT(28) = TenjoTakasa
        outDAT(29) = TaniYukoKaiko
        outDAT(30) = YukoKaiko
        outDAT(31) = TaniHituyoKanki
        outDAT(32) = HituyoKankiRyo
        outDAT(33) = KikaiKankiHosiki
        '換気部屋設定
        For j = 0 To 6
            outDAT(50 + j) = Gohan(j)
        Next

        '内装材の種類と使用されている部位
        outDAT(80) = Check内装材イ.Checked
        outDAT(81) = Check内装材ロ.Checked
        outDAT(82) = Check内装材ハ.Checked
        outDAT(90) = Checkパーティクル使用.Checked
        outDAT(91) = CheckＭＤＦ使用.Checked
        outDAT(92) = Check合板使用.Checked
        outDAT(93) = Check構造用パネル使用.Checked
        outDAT(94) = Checkフローリング使用.Checked
        outDAT(95) = Check集成材使用.Checked
        outDAT(96) = Check単板使用.Checked
        outDAT(100) = Check台所換気１.Checked
        outDAT(101) = Check台所換気２.Checked
        outDAT(102) = Check台所換気３.Checked
        outDAT(110) = Check浴室換気１.Checked
        outDAT(111) = Check浴室換気２.Checked
        outDAT(112) = Check浴室換気３.Checked
        outDAT(120) = Check便所換気１.Checked
        outDAT(121) = Check便所換気２.Checked
        outDAT(122) = Check便所換気３.Checked

        '================
        'ファイル登録名  ☆
        '================
        filenm = ""
        ' savefile does not show the dialog; it uses whatever FileName SaveFileDialog1 already
        ' holds.
        filenm = SaveFileDialog1.FileName

        '処理ファイルのドライブフォルダ
        'Ｃドライブ直下（c:\tallavel\）以外ならは適当に処理を見直す（20130517）
        '------------------------------------------------------
        DATADRIVE = ""
        ' The path is split at each backslash. For example, "C:\a\b\x.dat" collects "C:\a\b\",
        ' which is trimmed to "C:\a\b" in DATADRIVE, and FileName becomes "x.dat".
        msg = Replace(SaveFileDialog1.FileName, "/", Chr(92))
        ' Each pass moves one folder segment, up to and including its backslash, from msg into
        ' DATADRIVE, so Len(msg)+1 passes are enough for any number of backslashes.
        For j = 0 To Len(msg)
            If InStr(msg, Chr(92)) > 0 Then
                DATADRIVE = DATADRIVE & Strings.Left(msg, InStr(msg, Chr(92)))
                msg = Mid(msg, InStr(msg, Chr(92)) + 1)
            Else
                Exit For
            End If
        Next
        DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)
        ' Only the bare file name is kept here; it names the staging file in the Templates folder.
        FileName = IO.Path.GetFileName(msg)

        ' An existing target is deleted first, so the binary write always starts from a new file
        ' and never lays new data over an older, possibly longer one.
        chkstr = Dir(filenm)
        If chkstr <> "" Then
            Kill(filenm)
        End If


        '-----------------------------------------------------------------------------------------
        '空気ＣＨＥＣＫ６操作用と連携するためテンプレートフォルダーにデータファイルを置く（20160609）
        '-----------------------------------------------------------------------------------------
        dirstr = Environment.GetFolderPath(Environment.SpecialFolder.Templates)
        ' When the Templates folder exists, the data is written there, copied to filenm, and the
        ' staged copy is deleted; otherwise it is written straight to filenm. In both cases filenm
        ' receives the same bytes.
        If IO.Directory.Exists(dirstr) Then
            dirstr = Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\" & FileName
            ' File number 1 is shared by every routine here, so each block closes it before
            ' another one opens it.
            FileOpen(1, dirstr, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, outDAT)
            FileClose(1)
            FileCopy(dirstr, filenm)
            Kill(dirstr)
        Else
            FileOpen(1, filenm, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, outDAT)
            FileClose(1)
        End If

    End Sub


End Class
