' Sets up and runs a timber member check form. On load it ensures a working folder under My
' Documents exists, reads the saved settings array from a binary file there (or builds defaults on
' first run), resets every input to its defaults, and fills the project and designer fields from a
' one-shot hand-off file in the Templates folder, deleting it after reading. On close it asks for
' confirmation, writes window position and data drive back into the same settings array, saves it,
' and closes any child form that its flag marks as open. KeisanKekka picks table routines from
' KihonSunpo, KisoGata, Neire and KisoHeight, and HyosiKomoku copies field text into Komoku.
Imports System.IO

Partial Public Class BuzaiMain
    Inherits System.Windows.Forms.Form

    '初期処理
    Private Sub BuzaiMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim wTemplate As String
        Dim wFname As String
        Dim inpF() As String
        Dim i As Integer

        '初回起動時
        wTemplate = ""
        wFname = ""
        VERSION = "1.02"
        ' The folder is created here because both the settings file and the save on close are
        ' located inside it.
        KihonFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\壁Check5"
        If Directory.Exists(KihonFolder) = True Then
        Else
            Directory.CreateDirectory(KihonFolder)
        End If

        '初回起動時
        If Dir(KihonFolder & "\性能環境設定.dat") = "" Then
            初期環境設定()
        Else
            ' File number 1 is used for every file in this form, so each FileOpen must be matched
            ' by FileClose before the next one.
            FileOpen(1, KihonFolder & "\性能環境設定.dat", OpenMode.Binary, OpenAccess.Read)
            FileGet(1, KankyoSettei)
            FileClose(1)
        End If
        環境設定読込()

        ' These flags gate the Close calls on exit and BringToFront on activation, so they start
        ' False until the child forms set them.
        SekeiFormChk = False
        InsatuFormChk = False '画面更新チェック
        FileSinki()

        '起動時読込ファイルが存在するときに読込
        wTemplate = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates)
        If Directory.Exists(wTemplate) = True Then
            ' Only the folder was checked above; Dir then tests for the file itself.
            wTemplate = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\" & "SeinoWORKCHK.DAT"
            wFname = Dir(wTemplate)
            If wFname = "" Then

            Else
                ' The buffer holds 16 lines (indices 0 to 15), of which only the first 12 are
                ' placed into fields; a shorter file leaves the remaining entries empty, which the
                ' text boxes show as blank.
                ReDim inpF(15)
                FileOpen(1, wTemplate, OpenMode.Input)
                i = 0
                Do Until EOF(1)
                    inpF(i) = LineInput(1)
                    i = i + 1
                Loop
                FileClose(1)
                Text工事名称.Text = inpF(0)
                Text工事場所.Text = inpF(1)
                Text提出年月日.Text = inpF(2)
                Text設計郵便番号.Text = inpF(3)
                Text設計住所１.Text = inpF(4)
                Text設計住所２.Text = inpF(5)
                Text設計事務所登録.Text = inpF(6)
                Text設計事務所名１.Text = inpF(7)
                Text設計事務所名２.Text = inpF(8)
                Text設計資格.Text = inpF(9)
                Text設計氏名.Text = inpF(10)
                Text設計電話番号.Text = inpF(11)

                ' Deleting the file after reading means its values are applied on one launch only.
                Kill(wTemplate)
            End If
        End If

        YukoKigenChk2 = False
        ' When Ka5HspCk2.exe sits beside the executable, YukoKigenChk2 is set and the registration
        ' and password checks are skipped.
        If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Then
            YukoKigenChk2 = True
        Else
            VsmTkb() '登録ファイルのチェックとCHK4の起動確認　ver3.3の追加
            PswKakunin()
        End If

    End Sub

    '終了処理
    Private Sub BuzaiMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Button2 (No) is the default, so pressing Enter at the prompt does not close the program.
        If MessageBox.Show("終了します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo,
                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            ' Only elements 0, 1 and 10 are replaced; the rest of the array keeps the values
            ' loaded at startup and is written back unchanged.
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
            ' Cancelling keeps the form open and skips the settings save.
            e.Cancel = True
        End If
    End Sub

    '別ウィンドウを前面に表示
    Private Sub BuzaiMain_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Because of ElseIf, when both child forms are open only sekeisya is brought forward.
        If SekeiFormChk = True Then
            sekeisya.BringToFront()
        ElseIf InsatuFormChk = True Then
            insatu.BringToFront()
        End If
    End Sub

    '新規
    Private Sub FileSinki()

        ' Clears all 12 project and designer fields and restores the default radio and check
        ' selections, so the form starts in a known state before the template file is read.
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

        Radio建物立地平家.Checked = True
        Radio建物立地一般.Checked = True
        Radio基礎立上３０.Checked = True
        Radio地耐力３０.Checked = True
        RadioＭ９１.Checked = True
        Radio基礎間隔２７３.Checked = True
        Radio根太ＪＡＳ.Checked = True
        Radio垂木ＪＡＳ.Checked = True
        Radio木材算定一般地区.Checked = True
        Radio瓦葺.Checked = True
        Radio床小梁ＪＡＳ.Checked = True
        Radio床大梁ＪＡＳ.Checked = True
        Radio母屋棟ＪＡＳ.Checked = True
        Radio小屋梁ＪＡＳ.Checked = True
        Radio軒桁ＪＡＳ.Checked = True
        Radio胴差ＪＡＳ.Checked = True
        ' These two options start disabled rather than merely unchecked.
        Radio基礎根入４５.Enabled = False
        Radio地耐力７０.Enabled = False

        Check全頁表示.Checked = True
        Check表示基礎.Checked = True
        Check表示根太小梁.Checked = True
        Check表示大梁垂木.Checked = True
        Check表示母屋小屋梁.Checked = True
        Check表示軒桁.Checked = True
        Check表示胴差.Checked = False
        Check根太３０３.Checked = True
        Check根太４５５.Checked = True
        Check根太断４５.Checked = True
        Check根太断６０.Checked = True
        Check根太断７５.Checked = True
        Check根太断９０.Checked = True
        Check根太断１０５.Checked = True
        Check根太断１２０.Checked = True
        Check床小梁９１０.Checked = True
        Check床小梁１３６５.Checked = True
        Check床小梁１８２０.Checked = True
        Check床小梁断１０５.Checked = True
        Check床小梁断１２０.Checked = True
        Check床大梁２７３０.Checked = True
        Check床大梁３６４０.Checked = True
        Check床大梁４５５０.Checked = True
        Check床大梁断１０５.Checked = True
        Check床大梁断１２０.Checked = True
        Check垂木断４５.Checked = True
        Check垂木断６０.Checked = True
        Check垂木断７５.Checked = True
        Check垂木断９０.Checked = True
        Check垂木断１０５.Checked = True
        Check垂木断１２０.Checked = True
        Check小屋梁断１０５.Checked = True
        Check小屋梁断１２０.Checked = True
        Check軒桁断１０５.Checked = True
        Check軒桁断１２０.Checked = True
        Check胴差断１０５.Checked = False
        Check胴差断１２０.Checked = False

        TabControl1.SelectedTab = TabPage1

        ' The title uses VERSION, which the load handler assigns before calling this method.
        Text = "部材Ｃｈｅｃｋ５ ver" & VERSION

    End Sub

    '表示項目の読込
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

    '計算
    Private Sub KeisanKekka()
        ' Any KisoGata other than "布基礎" takes the slab routines.
        If KisoGata = "布基礎" Then
            If KihonSunpo = 91 Then
                BaseWsantei91()
            Else
                BaseWsantei100()
            End If
        Else
            If KihonSunpo = 91 Then
                Surabu91()
            Else
                Surabu100()
            End If
        End If

        ' Neire values other than "12" or "24" fall to the 45 tables, and any KisoHeight other
        ' than "30" gives the 40 tables; for example KihonSunpo 100, Neire "24", KisoHeight "40"
        ' calls HaikinHyo100_24_40.
        If KihonSunpo = 91 Then
            If Neire = "12" Then
                If KisoHeight = "30" Then
                    HaikinHyo91_12_30()
                Else
                    HaikinHyo91_12_40()
                End If
            ElseIf Neire = "24" Then
                If KisoHeight = "30" Then
                    HaikinHyo91_24_30()
                Else
                    HaikinHyo91_24_40()
                End If
            Else
                If KisoHeight = "30" Then
                    HaikinHyo91_45_30()
                Else
                    HaikinHyo91_45_40()
                End If
            End If

        Else
            If Neire = "12" Then
                If KisoHeight = "30" Then
                    HaikinHyo100_12_30()
                Else
                    HaikinHyo100_12_40()
                End If
            ElseIf Neire = "24" Then
                If KisoHeight = "30" Then
                    HaikinHyo100_24_30()
                Else
                    HaikinHyo100_24_40()
                End If
            Else
                If KisoHeight = "30" Then
                    HaikinHyo100_45_30()
                Else
                    HaikinHyo100_45_40()
                End If
            End If
        End If

        ' All eleven member table routines run in a fixed order for the chosen module size,
        ' whatever the display check boxes say.
        If KihonSunpo = 91 Then
            NetaHyo91()
            KobariHyo91()
            OhbariHyo91()
            TarukiHyo91()
            MoyaHyo91()
            KoyahariHyo91()
            NokigetaHyo91()
            DosasiHyo1_91()
            DosasiHyo2_91()
            DosasiHyo3_91()
            DosasiHyo4_91()
        Else
            NetaHyo100()
            KobariHyo100()
            OhbariHyo100()
            TarukiHyo100()
            MoyaHyo100()
            KoyahariHyo100()
            NokigetaHyo100()
            DosasiHyo1_100()
            DosasiHyo2_100()
            DosasiHyo3_100()
            DosasiHyo4_100()
        End If


    End Sub

End Class
