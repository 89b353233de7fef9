' Manages the main form's lifetime and its project data. On load it makes sure a base folder
' exists under My Documents, then either builds default settings or reads the settings array back
' from a binary file. It resets the inputs to their defaults and fills the project and designer
' fields from a one-shot work file in the Templates folder, which it then deletes. On closing,
' after a Yes/No prompt, it writes the window position and last data folder into the same settings
' file and closes any secondary form tracked by SekeiFormChk or InsatuFormChk. savefile packs the
' text fields and option states into fixed slots of an array and writes it with FilePut.
Option Explicit On
Imports System.IO
Imports System.Environment

Partial Public Class NetuMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' KankyoSettei is either filled from the file or set up by 初期環境設定, and both paths finish
    ''' before 環境設定読込 is called.
    ''' </summary>
    Private Sub NetuMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim TemplPath As String = ""
        Dim TemplPath2 As String = ""
        Dim Sample As String = ""

        ' VERSION is set before FileSinki runs, because FileSinki puts it into the form title.
        VERSION = "1.01"
        ' The folder is created if it is missing, so that opening the settings file later, here or
        ' on closing, has a directory to use.
        KihonFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\壁Check5"
        If Not System.IO.Directory.Exists(KihonFolder) Then
            System.IO.Directory.CreateDirectory(KihonFolder)
        End If
        '初期環境が無ければ作成。あればパラメータ読込み。
        If Dir(KihonFolder & "\性能環境設定.dat") = "" Then
            初期環境設定()
        Else
            ' File number 1 is reused throughout this class, and every open is closed before the
            ' next one. The array shape read here is the one FormClosing writes back to the same
            ' file.
            FileOpen(1, KihonFolder & "\性能環境設定.dat", OpenMode.Binary, OpenAccess.Read)
            FileGet(1, KankyoSettei)
            FileClose(1)
        End If
        環境設定読込()
        ' No secondary form is open at start. NetuMain_Activated and NetuMain_FormClosing use
        ' these flags to decide which forms to touch.
        SekeiFormChk = False
        InsatuFormChk = False
        ' The fields are cleared first, so values from the work file below overwrite the defaults
        ' and are not overwritten by them.
        FileSinki()
        TemplPath2 = System.Environment.GetFolderPath(SpecialFolder.Templates)

        If System.IO.Directory.Exists(TemplPath2) Then
            TemplPath2 = System.Environment.GetFolderPath(SpecialFolder.Templates) & "\SeinoWORKCHK.DAT"
            Sample = Dir(TemplPath2)
            ' Dir returns an empty string when no file matches, so this branch runs only when the
            ' work file exists.
            If Not Sample = "" Then                                     'ワークファイルがあればデータ読込。消去
                Dim Splits(15) As String
                Dim idx As Integer
                FileOpen(1, TemplPath2, OpenMode.Input)                 'ワークデータから構造名称、階数データを読み込む
                idx = 0
                Do While Not EOF(1)
                    Splits(idx) = LineInput(1)
                    idx = idx + 1                                       '次の行に行くためにカウントアップする
                Loop
                FileClose(1)
                Text工事名称.Text = Splits(0)
                Text工事場所.Text = Splits(1)
                Text提出年月日.Text = Splits(2)
                Text設計郵便番号.Text = Splits(3)
                Text設計住所１.Text = Splits(4)
                Text設計住所２.Text = Splits(5)
                Text設計事務所登録.Text = Splits(6)
                Text設計事務所名１.Text = Splits(7)
                Text設計事務所名２.Text = Splits(8)
                Text設計資格.Text = Splits(9)
                Text設計氏名.Text = Splits(10)
                Text設計電話番号.Text = Splits(11)
                ' The work file is deleted after it is read, so its values are applied only on
                ' this one start-up.
                Kill(TemplPath2)                                        'ワークファイル消去
            End If
        End If
        ' If Ka5HspCk2.exe sits beside the executable, only the flag is set. Otherwise VsmTkb runs
        ' first and then PswKakunin.
        YukoKigenChk2 = False
        If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Then       '有効期限Chk２の起動済みCk
            YukoKigenChk2 = True
        Else
            VsmTkb()
            PswKakunin()
        End If
    End Sub

    Private Sub NetuMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim w1 As Integer

        ' Button2 (No) is the default button, so pressing Enter cancels the close.
        w1 = Windows.Forms.MessageBox.Show("終了します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If w1 = vbYes Then
            ' Slots 0 and 1 hold the window position as strings. Slot 10 holds the folder that
            ' savefile last put in DATADRIVE.
            KankyoSettei(0) = CStr(Me.Left)
            KankyoSettei(1) = CStr(Me.Top)
            KankyoSettei(10) = DATADRIVE
            FileOpen(1, KihonFolder & "\性能環境設定.dat", OpenMode.Binary, OpenAccess.Write)
            FilePut(1, KankyoSettei)
            FileClose(1)
            If InsatuFormChk = True Then
                insatu.Close()
            End If
            If SekeiFormChk = True Then
                sekeisya.Close()
            End If
        Else
            ' Cancelling keeps the form open, and nothing is written to the settings file.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' If both flags are set, only sekeisya is brought to the front, because the ElseIf skips
    ''' insatu.
    ''' </summary>
    Private Sub NetuMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If SekeiFormChk = True Then
            sekeisya.BringToFront()
        ElseIf InsatuFormChk = True Then
            insatu.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Returns the form to a blank new-project state: all twelve text fields are emptied, the first
    ''' tab is shown and each option group is set to its first choice. The grade is the exception,
    ''' set to 2, with only the grade-2 group enabled.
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

        TabControl1.SelectedTab = TabPage1

        Radio地域区分１.Checked = True
        Radio等級２.Checked = True
        Radio真壁造.Checked = True
        Radio気密住宅.Checked = True
        Radio充填断熱工法.Checked = True

        Group等級２.Enabled = True
        Group等級３.Enabled = False
        Group等級４.Enabled = False
        Radio屋根１.Checked = True
        Radio天井１.Checked = True
        Radio壁１.Checked = True
        Radio床外気１.Checked = True
        Radio床他１.Checked = True
        Radio土間外気１.Checked = True
        Radio土間他１.Checked = True

        ' These variables are set to match the radio defaults above (Tokyu = 2 for Radio等級２), so
        ' savefile stores values that agree with the screen even before any option is clicked.
        Chiiki = 1
        Tokyu = 2
        Kimitu = 1
        KabeSyurui = 1
        DannetuKoho = 1
        Yane = 1
        Tenjo = 1
        Kabe = 1
        YukaGaiki = 1
        YukaSonota = 1
        DomaGaiki = 1
        DomaSonota = 1

        Me.Text = "温熱Ｃｈｅｃｋ５" + " ver" + VERSION

    End Sub

    ''' <summary>
    ''' Uses the same field-to-index mapping as savefile. The Komoku order is not screen order: for
    ''' example, 8 is the site and 9 the submission date, while 10 and 11 hold the second address
    ''' and office-name lines.
    ''' </summary>
    Private Sub HyosiKomoku()                                           '表紙用の共通変数に設定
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
        ' Untyped, this is an Object array of 2101 slots, and unassigned slots stay Nothing. Slots
        ' 0–9 hold the header and the second lines, 10–19 the fields, 21–32 the chosen numbers,
        ' and 80 onward the radio states, in blocks of ten per group.
        Dim SAVEDATA(2100)
        Dim idx As Integer
        Dim DriList As String
        Dim OldFileName As String = ""
        Dim FullPathfile As String = ""
        Dim Sample As String = ""
        Dim TemplPath As String = ""

        SAVEDATA(0) = "温熱Ｃｈｅｃｋ５"
        SAVEDATA(1) = VERSION
        SAVEDATA(5) = "maker_x_y_z"
        SAVEDATA(6) = "Copyright(C) Taro_Yamada"

        Komoku(0) = Text工事名称.Text                                   '表紙印刷様式に一時設定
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
        ' Komoku(0..9) map to SAVEDATA(10..19), so Komoku(8), the site, lands in SAVEDATA(18).
        ' Komoku(10) and Komoku(11) go to slots 8 and 9 instead.
        For idx = 0 To 9
            SAVEDATA(idx + 10) = Komoku(idx)
        Next

        SAVEDATA(8) = Komoku(10)
        SAVEDATA(9) = Komoku(11)
        SAVEDATA(21) = Chiiki                                       '地域区分（検討用）
        SAVEDATA(22) = Tokyu                                        '等級（検討用）
        SAVEDATA(23) = Kimitu                                       '気密住宅（検討用）
        SAVEDATA(24) = KabeSyurui                                   '壁の仕上げ種類（検討用）
        SAVEDATA(25) = DannetuKoho                                  '断熱工法（検討用）
        SAVEDATA(26) = Yane                                         '屋根の仕様グレード
        SAVEDATA(27) = Tenjo                                        '天井の仕様グレード
        SAVEDATA(28) = Kabe                                         '壁の仕様グレード
        SAVEDATA(29) = YukaGaiki                                    '床（外気）の仕様グレード
        SAVEDATA(30) = YukaSonota                                   '床（そのた）の仕様グレード
        SAVEDATA(31) = DomaGaiki                                    '土間床（外気）の仕様グレード
        SAVEDATA(32) = DomaSonota                                   '土間床（そのた）の仕様グレード

        SAVEDATA(80) = Radio地域区分１.Checked
        SAVEDATA(81) = Radio地域区分２.Checked
        SAVEDATA(82) = Radio地域区分３.Checked
        SAVEDATA(83) = Radio地域区分４.Checked
        SAVEDATA(84) = Radio地域区分５.Checked
        SAVEDATA(85) = Radio地域区分６.Checked

        SAVEDATA(90) = Radio等級２.Checked
        SAVEDATA(91) = Radio等級３.Checked
        SAVEDATA(92) = Radio等級４.Checked

        SAVEDATA(100) = Radio屋根１.Checked
        SAVEDATA(101) = Radio屋根２.Checked
        SAVEDATA(102) = Radio屋根３.Checked
        SAVEDATA(103) = Radio屋根４.Checked
        SAVEDATA(104) = Radio屋根５.Checked
        SAVEDATA(105) = Radio屋根６.Checked

        SAVEDATA(110) = Radio天井１.Checked
        SAVEDATA(111) = Radio天井２.Checked
        SAVEDATA(112) = Radio天井３.Checked
        SAVEDATA(113) = Radio天井４.Checked
        SAVEDATA(114) = Radio天井５.Checked
        SAVEDATA(115) = Radio天井６.Checked

        SAVEDATA(120) = Radio壁１.Checked
        SAVEDATA(121) = Radio壁２.Checked
        SAVEDATA(122) = Radio壁３.Checked
        SAVEDATA(123) = Radio壁４.Checked
        SAVEDATA(124) = Radio壁５.Checked
        SAVEDATA(125) = Radio壁６.Checked

        SAVEDATA(130) = Radio床外気１.Checked
        SAVEDATA(131) = Radio床外気２.Checked
        SAVEDATA(132) = Radio床外気３.Checked
        SAVEDATA(133) = Radio床外気４.Checked
        SAVEDATA(134) = Radio床外気５.Checked
        SAVEDATA(135) = Radio床外気６.Checked

        SAVEDATA(140) = Radio床他１.Checked
        SAVEDATA(141) = Radio床他２.Checked
        SAVEDATA(142) = Radio床他３.Checked
        SAVEDATA(143) = Radio床他４.Checked
        SAVEDATA(144) = Radio床他５.Checked
        SAVEDATA(145) = Radio床他６.Checked

        SAVEDATA(150) = Radio土間外気１.Checked
        SAVEDATA(151) = Radio土間外気２.Checked
        SAVEDATA(152) = Radio土間外気３.Checked
        SAVEDATA(153) = Radio土間外気４.Checked
        SAVEDATA(154) = Radio土間外気５.Checked
        SAVEDATA(155) = Radio土間外気６.Checked

        SAVEDATA(160) = Radio土間他１.Checked
        SAVEDATA(161) = Radio土間他２.Checked
        SAVEDATA(162) = Radio土間他３.Checked
        SAVEDATA(163) = Radio土間他４.Checked
        SAVEDATA(164) = Radio土間他５.Checked
        SAVEDATA(165) = Radio土間他６.Checked

        SAVEDATA(170) = Radio真壁造.Checked
        SAVEDATA(171) = Radio大壁造.Checked

        SAVEDATA(180) = Radio気密住宅.Checked
        SAVEDATA(181) = Radio気密住宅以外.Checked

        SAVEDATA(190) = Radio充填断熱工法.Checked
        SAVEDATA(191) = Radio外張断熱工法.Checked

        FullPathfile = ""
        ' The chosen file name is taken from SaveFileDialog1 as it stands, so it must already hold
        ' the target path when savefile is called.
        FullPathfile = SaveFileDialog1.FileName                         '全フルパスをセーブ先に保管。
        DATADRIVE = ""
        DriList = Replace(SaveFileDialog1.FileName, "/", "\")
        For idx = 0 To Len(DriList)
            If InStr(DriList, "\") > 0 Then
                DATADRIVE = DATADRIVE + Strings.Left(DriList, InStr(DriList, "\"))
                DriList = Mid(DriList, InStr(DriList, "\") + 1)
            Else
                Exit For
            End If
        Next
        DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)     '最後の”\”文字を削除
        ' By now DriList holds no separators, so GetFileName returns it unchanged.
        FileName = Path.GetFileName(DriList)

        ' An existing file is deleted first, because the direct binary write in the Else branch
        ' would not truncate it.
        Sample = Dir(FullPathfile)                                      '同一ファイル存在し、無ければ、空文字を返す。
        If Not Sample = "" Then                                         'ファイルがある
            Kill(FullPathfile)                                          '消去
        End If

        TemplPath = System.Environment.GetFolderPath(SpecialFolder.Templates)
        If System.IO.Directory.Exists(TemplPath) Then
            TemplPath = System.Environment.GetFolderPath(SpecialFolder.Templates) & "\" & FileName
            ' The data is written under the same name in the Templates folder, copied to the
            ' chosen path, and then the copy in Templates is deleted.
            FileOpen(1, TemplPath, OpenMode.Binary, OpenAccess.Write)    'テンプレート場所にワークファイルとして保存
            FilePut(1, SAVEDATA)
            FileClose(1)
            FileCopy(TemplPath, FullPathfile)
            Kill(TemplPath)                                             'ワークファイルは消去しておく。
        Else                                                            'テンプレートの場所が無ければ
            ' This fallback is used only when the Templates folder does not exist; it writes
            ' straight to the chosen path.
            FileOpen(1, FullPathfile, OpenMode.Binary, OpenAccess.Write)    'セーブ場所に直接保存
            FilePut(1, SAVEDATA)
            FileClose(1)
        End If
    End Sub

End Class
