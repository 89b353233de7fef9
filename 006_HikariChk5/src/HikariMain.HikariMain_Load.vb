' Main form of the program: its handlers load and save settings, exchange data with files and
' track the child forms. On load it makes sure a base folder exists under My Documents and fills
' KankyoSettei from 性能環境設定.dat (or calls 初期環境設定 if that file is missing). It then resets the form
' with FileSinki and, if a SeinoWORKCHK.DAT file is waiting in the Templates folder, fills the
' header text boxes from it and deletes it. On closing it writes the window position and DATADRIVE
' back into the same settings file. savefile packs the header fields, counters and the Yuka and
' Mado tables into one Object array and writes it in binary mode to the path chosen in
' SaveFileDialog1.
Partial Public Class HikariMain
    Inherits System.Windows.Forms.Form

    Private Sub HikariMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Rec As Integer
        Dim FolderNow As String = ""
        Dim FileNameNow As String = ""
        Dim FileListNow() As String     '入力データ確認用

        ' VERSION must be set before FileSinki runs, because FileSinki builds the window title
        ' from it.
        VERSION = "1.01"

        KihonFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\壁Check5"

        If System.IO.Directory.Exists(KihonFolder) = True Then
        Else
            System.IO.Directory.CreateDirectory(KihonFolder)
        End If

        ' Dir returns an empty string when the file is absent, so a first run takes the 初期環境設定
        ' branch instead of reading the file.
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

        ' Runs after the settings are read and before the hand-off file is applied, so the cleared
        ' text boxes are then overwritten with the carried-over values.
        Call FileSinki()

        FolderNow = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates)

        If System.IO.Directory.Exists(FolderNow) = True Then

            FolderNow = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates) & "\" & "SeinoWORKCHK.DAT"
            FileNameNow = Dir(FolderNow)

            If FileNameNow <> "" Then
                ReDim FileListNow(15)
                FileOpen(1, FolderNow, OpenMode.Input)

                Rec = 0
                Do While Not EOF(1)
                    FileListNow(Rec) = LineInput(1)
                    Rec = Rec + 1
                Loop
                FileClose(1)

                ' Line order in the file is fixed: 0 goes to Text工事名称, 1 to Text工事場所, and so on
                ' through 11 to Text設計電話番号. This order differs from the Komoku index order used in
                ' HyosiKomoku.
                Text工事名称.Text = FileListNow(0)
                Text工事場所.Text = FileListNow(1)
                Text提出年月日.Text = FileListNow(2)
                Text設計郵便番号.Text = FileListNow(3)
                Text設計住所１.Text = FileListNow(4)
                Text設計住所２.Text = FileListNow(5)
                Text設計事務所登録.Text = FileListNow(6)
                Text設計事務所名１.Text = FileListNow(7)
                Text設計事務所名２.Text = FileListNow(8)
                Text設計資格.Text = FileListNow(9)
                Text設計氏名.Text = FileListNow(10)
                Text設計電話番号.Text = FileListNow(11)

                ' The file is deleted after it is read, so its values are applied only on the next
                ' start.
                Kill(FolderNow)

            End If

        End If

        YukoKigenChk2 = False

        ' If Ka5HspCk2.exe sits beside the executable, the flag is set and Exit Sub skips the
        ' VsmTkb and PswKakunin calls.
        If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Then
            YukoKigenChk2 = True
            Exit Sub
        End If

        Call VsmTkb()
        Call PswKakunin()

    End Sub

    Private Sub HikariMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' MessageBoxDefaultButton.Button2 makes No the default. Any result other than Yes cancels
        ' the close and leaves the settings file untouched.
        If MessageBox.Show("終了します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
            e.Cancel = True
            Exit Sub
        End If

        ' Slots 0, 1 and 10 of KankyoSettei hold the left and top position and the last save
        ' folder. The whole array is then rewritten to the file.
        KankyoSettei(0) = Me.Left
        KankyoSettei(1) = Me.Top
        KankyoSettei(10) = DATADRIVE
        FileOpen(1, KihonFolder & "\性能環境設定.dat", OpenMode.Binary, OpenAccess.Write)
        FilePut(1, KankyoSettei)
        FileClose(1)

        ' The child forms are closed only when their flags say they are open, which avoids calling
        ' Close on forms that were never shown.
        If InsatuFormChk = True Then
            insatu.Close()
        End If

        If SekeiFormChk = True Then
            sekeisya.Close()
        End If


    End Sub

    Private Sub HikariMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' When both child forms are flagged, sekeisya takes precedence and insatu is not brought
        ' forward.
        If SekeiFormChk = True Then
            sekeisya.BringToFront()
            Exit Sub
        End If

        If InsatuFormChk = True Then
            insatu.BringToFront()
            Exit Sub
        End If

    End Sub

    Private Sub FileSinki()

        ' Yuka1Count, Yuka2Count and the per-direction Mado counts are not reset here, although
        ' savefile stores them as well.
        YukaCount = 0
        YukaIndex = 0
        MadoCount = 0
        MadoIndex = 0
        YukaMenseki = 0
        MaxMadoMenseki = 0
        HigasiMadoMenseki = 0
        MinamiMadoMenseki = 0
        NisiMadoMenseki = 0
        KitaMadoMenseki = 0
        MaueMadoMenseki = 0
        HigasiMado = 0
        MinamiMado = 0
        NisiMado = 0
        KitaMado = 0
        MaueMado = 0

        '建物概要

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

        '床面積算定

        Combo階数.Items.Clear()

        Combo階数.Items.Add("１階")
        Combo階数.Items.Add("２階")
        Combo階数.Text = ""

        Combo面積居室名.Items.Clear()

        Combo面積居室名.Items.Add("和室")
        Combo面積居室名.Items.Add("洋間")
        Combo面積居室名.Items.Add("居間")
        Combo面積居室名.Items.Add("応接室")
        Combo面積居室名.Items.Add("食堂")
        Combo面積居室名.Items.Add("ＤＫ")
        Combo面積居室名.Items.Add("寝室")
        Combo面積居室名.Items.Add("子供室")
        Combo面積居室名.Text = ""

        Text部屋寸法１.Text = ""
        Text部屋寸法２.Text = ""
        Label床面積.Text = ""
        Label床面積合計.Text = ""
        Label登録数.Text = ""
        Text床面積合計.Text = ""

        Radio部屋毎面積.Checked = True
        Radio合計面積.Checked = False
        Group合計床面積.Enabled = False
        Group部屋毎面積.Enabled = True

        '窓面積算定

        Combo窓位置.Items.Clear()
        Combo窓位置.Items.Add("東側")
        Combo窓位置.Items.Add("南側")
        Combo窓位置.Items.Add("西側")
        Combo窓位置.Items.Add("北側")
        Combo窓位置.Items.Add("真上")
        Combo窓位置.Text = ""

        Combo窓居室名.Items.Clear()
        Combo窓居室名.Items.Add("和室")
        Combo窓居室名.Items.Add("洋間")
        Combo窓居室名.Items.Add("居間")
        Combo窓居室名.Items.Add("応接室")
        Combo窓居室名.Items.Add("食堂")
        Combo窓居室名.Items.Add("ＤＫ")
        Combo窓居室名.Items.Add("寝室")
        Combo窓居室名.Items.Add("子供室")
        Combo窓居室名.Text = ""

        Text窓寸法１.Text = ""
        Text窓寸法２.Text = ""
        Text窓箇所.Text = ""

        ' The area labels restart at "0.00" and the ratio labels at "0".
        Label窓東面積.Text = "0.00"
        Label窓南面積.Text = "0.00"
        Label窓西面積.Text = "0.00"
        Label窓北面積.Text = "0.00"
        Label窓真上面積.Text = "0.00"
        Label窓合計面積.Text = "0.00"
        Label窓東割合.Text = "0"
        Label窓南割合.Text = "0"
        Label窓西割合.Text = "0"
        Label窓北割合.Text = "0"
        Label窓真上割合.Text = "0"
        Label窓登録数.Text = ""

        TabControl1.SelectedTab = TabPage1

        Me.Text = "光視Ｃｈｅｃｋ５ ver" & VERSION

    End Sub

    Private Sub HyosiKomoku()

        ' Komoku indices do not follow the order of the text boxes. savefile repeats this same
        ' mapping, and the two must stay consistent with each other.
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

        Dim DataName As String = ""
        Dim r As Integer
        Dim FileNow As String
        Dim FolderNow As String
        Dim DATAA(2100) As Object
        Dim FileCheck As String
        Dim s As Integer

        FileNow = ""
        FolderNow = ""
        FileCheck = ""

        ' Layout of DATAA: 0 to 6 hold header strings, 8 and 9 hold Komoku(10) and Komoku(11), 10
        ' to 19 hold Komoku(0..9), 21 to 41 hold counters and areas, and 80 and 81 hold the radio
        ' states.
        DATAA(0) = "光視Ｃｈｅｃｋ５"
        DATAA(1) = VERSION
        DATAA(5) = "tallavel_a_d_o"
        DATAA(6) = "Copyright(C) Fendetec_Lorritec"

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

        For s = 0 To 9
            DATAA(s + 10) = Komoku(s)
        Next

        DATAA(8) = Komoku(10)
        DATAA(9) = Komoku(11)

        DATAA(21) = YukaCount
        DATAA(22) = YukaMenseki
        DATAA(23) = MadoCount
        DATAA(24) = MaxMadoMenseki
        DATAA(25) = HigasiMadoMenseki
        DATAA(26) = MinamiMadoMenseki
        DATAA(27) = NisiMadoMenseki
        DATAA(28) = KitaMadoMenseki
        DATAA(29) = MaueMadoMenseki
        DATAA(30) = HigasiMado
        DATAA(31) = MinamiMado
        DATAA(32) = NisiMado
        DATAA(33) = KitaMado
        DATAA(34) = MaueMado
        DATAA(35) = Yuka1Count
        DATAA(36) = Yuka2Count
        DATAA(37) = HigasiMadoCount
        DATAA(38) = MinamiMadoCount
        DATAA(39) = NisiMadoCount
        DATAA(40) = KitaMadoCount
        DATAA(41) = MaueMadoCount

        DATAA(80) = Radio部屋毎面積.Checked
        DATAA(81) = Radio合計面積.Checked

        ' Each Yuka row r takes slots 90+r*10 to 90+r*10+4. For example, r=1 gives slots 100 to
        ' 104 and r=99 gives slots 1080 to 1084. Row 0 is not stored.
        For r = 1 To 99
            For s = 0 To 4
                DATAA(90 + r * 10 + s) = Yuka(r, s)
            Next
        Next

        ' Mado rows follow the same scheme offset by 1000: r=1 gives slots 1100 to 1104 and r=99
        ' gives slots 2080 to 2084, all within the array's upper bound of 2100.
        For r = 1 To 99
            For s = 0 To 4
                DATAA(1090 + r * 10 + s) = Mado(r, s)
            Next
        Next

        FolderNow = ""

        FolderNow = SaveFileDialog1.FileName

        DATADRIVE = ""
        FileNow = Replace(SaveFileDialog1.FileName, "/", "\")

        ' Peels off up to 11 leading segments ending in a backslash. For example,
        ' "C:\Work\Plan.dat" gives DATADRIVE "C:\Work\" and leaves FileNow as "Plan.dat".
        For s = 0 To 10
            If InStr(FileNow, "\") > 0 Then
                DATADRIVE = DATADRIVE & Strings.Left(FileNow, InStr(FileNow, "\"))
                FileNow = Mid(FileNow, InStr(FileNow, "\") + 1)
            Else
                Exit For
            End If
        Next

        ' Drops the trailing backslash, so the example gives "C:\Work".
        DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)
        FileName = System.IO.Path.GetFileName(FileNow)

        FileCheck = Dir(FolderNow)

        ' An existing file at the target path is deleted before anything is written there.
        If FileCheck <> "" Then

            Kill(FolderNow)

        End If

        FileCheck = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates)
        ' When the Templates folder exists, the array is first written there under the same file
        ' name, then copied to the target and the copy in Templates is deleted. Otherwise the file
        ' is written straight to the target path.
        If System.IO.Directory.Exists(FileCheck) = True Then
            FileCheck = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates) & "\" & FileName
            FileOpen(1, FileCheck, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, DATAA)
            FileClose(1)

            FileCopy(FileCheck, FolderNow)
            Kill(FileCheck)
        Else
            FileOpen(1, FolderNow, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, DATAA)
            FileClose(1)
        End If

    End Sub

End Class
