' Loads a saved record from a binary file into the Komoku array, shared numeric fields and the
' form's radio buttons, and handles the print, new, open and save toolbar buttons. The
' CheckedChanged handlers keep shared integers such as Chiiki, Tokyu, Kimitu, KabeSyurui,
' DannetuKoho and the part codes in step with the radio buttons, so anything that sets a radio
' also rewrites those fields. The open handler runs FileSinki, then data_read, then splits the
' chosen path into DATADRIVE and FileName. The save handler reads those two fields back to set up
' its dialog. Choosing a grade resets the other options and shows or hides the part panels.
Imports System.IO
Imports System.Runtime.InteropServices
Partial Public Class NetuMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the file chosen in OpenFileDialog1 in one FileGet call and copies fixed array slots
    ''' into Komoku, the shared fields and the radio buttons.
    ''' </summary>
    Private Sub data_read() 'データ読込処理

        Dim cnt As Integer
        ' Holds 2101 slots (0 to 2100); FileGet fills the whole array from the file in binary
        ' mode, so the slot positions used below must match the layout the save routine writes.
        Dim dummyr(2100) As Object
        Dim M_Pass As String = ""

        Cursor.Current = Cursors.WaitCursor

        M_Pass = OpenFileDialog1.FileName

        ' Dir returns an empty string when the file does not exist, so the cursor is restored and
        ' the routine stops before opening anything.
        If Dir(M_Pass) = "" Then
            Cursor.Current = Cursors.Default
            MessageBox.Show("ファイルがありません。", "注意", _
                   MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'ファイル読込み
        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read)
        ' Finally closes file number 1 even if FileGet throws, so a later FileOpen on the same
        ' number does not fail because the number is still in use.
        Try
            FileGet(1, dummyr)
        Finally
            FileClose(1)
        End Try

        ' Slots 8 and 9 go to Komoku(10) and Komoku(11), and slots 10 to 19 fill Komoku(0) to
        ' Komoku(9); for example, dummyr(12) becomes Komoku(2).
        Komoku(10) = dummyr(8)
        Komoku(11) = dummyr(9)

        For cnt = 0 To 9
            Komoku(cnt) = dummyr(cnt + 10)
        Next

        Me.Text工事名称.Text = Komoku(0)
        Me.Text工事場所.Text = Komoku(8)
        Me.Text提出年月日.Text = Komoku(9)

        Me.Text設計郵便番号.Text = Komoku(1)
        Me.Text設計住所１.Text = Komoku(2)
        Me.Text設計事務所登録.Text = Komoku(6)
        Me.Text設計事務所名１.Text = Komoku(3)
        Me.Text設計資格.Text = Komoku(7)
        Me.Text設計氏名.Text = Komoku(4)
        Me.Text設計電話番号.Text = Komoku(5)
        Me.Text設計住所２.Text = Komoku(10)
        Me.Text設計事務所名２.Text = Komoku(11)


        ' These fields are set from the file first, but setting the radios below fires their
        ' CheckedChanged handlers, which overwrite them from the radio state.
        Chiiki = dummyr(21)


        Tokyu = dummyr(22)
        Kimitu = dummyr(23)
        KabeSyurui = dummyr(24)
        DannetuKoho = dummyr(25)

        Yane = dummyr(26)
        Tenjo = dummyr(27)
        Kabe = dummyr(28)
        YukaGaiki = dummyr(29)
        YukaSonota = dummyr(30)
        DomaGaiki = dummyr(31)
        DomaSonota = dummyr(32)

        '地域区分
        Me.Radio地域区分１.Checked = dummyr(80)
        ' Region is restored before grade, so the region handler branches on the Tokyu value
        ' already loaded from slot 22.
        Me.Radio地域区分２.Checked = dummyr(81)
        Me.Radio地域区分３.Checked = dummyr(82)
        Me.Radio地域区分４.Checked = dummyr(83)
        Me.Radio地域区分５.Checked = dummyr(84)
        Me.Radio地域区分６.Checked = dummyr(85)
        '等級
        Me.Radio等級２.Checked = dummyr(90)
        ' Grade is restored before the part radios because the grade handler resets every part to
        ' option 1; the part values loaded after this line then replace those defaults.
        Me.Radio等級３.Checked = dummyr(91)
        Me.Radio等級４.Checked = dummyr(92)
        '屋根
        Me.Radio屋根１.Checked = dummyr(100)
        ' A radio's CheckedChanged fires only when its value actually changes, so loading the same
        ' option that is already selected leaves Yane as it was read from dummyr(26).
        Me.Radio屋根２.Checked = dummyr(101)
        Me.Radio屋根３.Checked = dummyr(102)
        Me.Radio屋根４.Checked = dummyr(103)
        Me.Radio屋根５.Checked = dummyr(104)
        Me.Radio屋根６.Checked = dummyr(105)
        '天井
        Me.Radio天井１.Checked = dummyr(110)
        Me.Radio天井２.Checked = dummyr(111)
        Me.Radio天井３.Checked = dummyr(112)
        Me.Radio天井４.Checked = dummyr(113)
        Me.Radio天井５.Checked = dummyr(114)
        Me.Radio天井６.Checked = dummyr(115)
        '壁
        Me.Radio壁１.Checked = dummyr(120)
        Me.Radio壁２.Checked = dummyr(121)
        Me.Radio壁３.Checked = dummyr(122)
        Me.Radio壁４.Checked = dummyr(123)
        Me.Radio壁５.Checked = dummyr(124)
        Me.Radio壁６.Checked = dummyr(125)
        '床外気
        Me.Radio床外気１.Checked = dummyr(130)
        Me.Radio床外気２.Checked = dummyr(131)
        Me.Radio床外気３.Checked = dummyr(132)
        Me.Radio床外気４.Checked = dummyr(133)
        Me.Radio床外気５.Checked = dummyr(134)
        Me.Radio床外気６.Checked = dummyr(135)
        '床他
        Me.Radio床他１.Checked = dummyr(140)
        Me.Radio床他２.Checked = dummyr(141)
        Me.Radio床他３.Checked = dummyr(142)
        Me.Radio床他４.Checked = dummyr(143)
        Me.Radio床他５.Checked = dummyr(144)
        Me.Radio床他６.Checked = dummyr(145)
        '土間外気
        Me.Radio土間外気１.Checked = dummyr(150)
        Me.Radio土間外気２.Checked = dummyr(151)
        Me.Radio土間外気３.Checked = dummyr(152)
        Me.Radio土間外気４.Checked = dummyr(153)
        Me.Radio土間外気５.Checked = dummyr(154)
        Me.Radio土間外気６.Checked = dummyr(155)
        '土間他
        Me.Radio土間他１.Checked = dummyr(160)
        Me.Radio土間他２.Checked = dummyr(161)
        Me.Radio土間他３.Checked = dummyr(162)
        Me.Radio土間他４.Checked = dummyr(163)
        Me.Radio土間他５.Checked = dummyr(164)
        Me.Radio土間他６.Checked = dummyr(165)
        '真壁造
        Me.Radio真壁造.Checked = dummyr(170)
        ' Loaded after grade, so the wall type saved in the file replaces the default wall type
        ' the grade handler checks.
        Me.Radio大壁造.Checked = dummyr(171)
        '気密住宅関連
        Me.Radio気密住宅.Checked = dummyr(180)
        ' Loaded after grade for the same reason; the airtight handler then sets Kimitu to 1 or 2.
        Me.Radio気密住宅以外.Checked = dummyr(181)
        '断熱工法
        Me.Radio充填断熱工法.Checked = dummyr(190)
        ' Checking the fill-insulation radio runs its handler, which also checks the first ceiling
        ' and floor-other radios and changes panel visibility.
        Me.Radio外張断熱工法.Checked = dummyr(191)


    End Sub

    ''' <summary>
    ''' Fills KankyoSettei with default setting values; 環境設定読込 applies whatever values the array
    ''' holds.
    ''' </summary>
    Private Sub 初期環境設定()

        KankyoSettei(0) = "0"
        KankyoSettei(1) = "0"

        KankyoSettei(10) = "" 'データドライブ
        KankyoSettei(20) = "" '印刷プリンター
        KankyoSettei(21) = 1    '日付印刷有無
        KankyoSettei(22) = 0    '日付役所選択
        KankyoSettei(24) = ""   '日付直接手入力
        KankyoSettei(25) = "ＭＳ ゴシック"  '印刷フォント


    End Sub

    ''' <summary>
    ''' Val turns each stored string into a number, and an empty or non-numeric string gives 0; for
    ''' example, "0" puts the form at Left 0 and Top 0.
    ''' </summary>
    Private Sub 環境設定読込()

        Me.Left = Val(KankyoSettei(0))
        Me.Top = Val(KankyoSettei(1))

        DATADRIVE = KankyoSettei(10) 'データドライブ
        Pinsatu = KankyoSettei(20) '印刷プリンター
        DATEinsatuCHK = Val(KankyoSettei(21))    '日付印刷有無
        DATEinsatu = Val(KankyoSettei(22))       '日付役所選択
        InsatuFont = KankyoSettei(25) '印刷フォント

    End Sub

    ''' <summary>
    ''' Builds the cover items, puts the project name into the title bar, then runs the routine for
    ''' the current Tokyu; values other than 2, 3 or 4 call none of them.
    ''' </summary>
    Private Sub ToolStrip印刷_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip印刷.Click

        Call HyosiKomoku()

        Me.Text = "温熱Ｃｈｅｃｋ５ ver" & VERSION & _
                  "　　" & Komoku(0)
        If Tokyu = 2 Then
            Call TokyuKubun2()
        Else
            If Tokyu = 3 Then
                Call TokyuKubun3()
            Else
                If Tokyu = 4 Then
                    Call TokyuKubun4()
                End If
            End If
        End If

        ' The tab control and toolbar are disabled before insatu is shown with Show, which does
        ' not block, so this handler returns while both stay disabled.
        Me.TabControl1.Enabled = False
        Me.ToolStrip1.Enabled = False
        insatu.Show()


    End Sub

    ''' <summary>
    ''' Asks for confirmation and calls FileSinki only on Yes; Button1, the Yes button, is the
    ''' default.
    ''' </summary>
    Private Sub ToolStrip新規_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip新規.Click

        '/* 新規作成処理 */
        Dim BUTTON As DialogResult

        'メッセージボックスを表示する
        BUTTON = _
            MessageBox.Show("新規作成します。" & Chr(13) & _
                            "入力されたＤＡＴＡは、全てクリアします。" & Chr(13) & _
                            Chr(13) & "よろしいですか？", _
                            "確認", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button1)
        If BUTTON = Windows.Forms.DialogResult.Yes Then

            FileSinki()
        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick a file, loads it, and remembers its folder and name for the next open or
    ''' save.
    ''' </summary>
    Private Sub ToolStrip読込_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip読込.Click

        Dim BUTTON As DialogResult
        Dim SUPPL As String
        Dim kihonpath As String = ""    'システム関連ファイルパス取得用

        OpenFileDialog1.Multiselect = False         ' 単一選択
        OpenFileDialog1.AddExtension = True         ' 拡張子の自動付与
        OpenFileDialog1.CheckFileExists = True      ' 存在するファイル以外は開かない
        OpenFileDialog1.ValidateNames = True

        ' The tab control and toolbar stay disabled while the dialog is open; both the OK and
        ' cancel paths re-enable them at the end.
        Me.TabControl1.Enabled = False
        Me.ToolStrip1.Enabled = False


        kihonpath = KihonFolder

        ' An empty DATADRIVE means no folder is remembered yet, so the dialog starts in
        ' KihonFolder if it exists, otherwise in My Documents; a non-empty value starts it in the
        ' last used folder.
        If DATADRIVE = "" Then

            '基本データフォルダの存在チェック
            If System.IO.Directory.Exists(kihonpath) Then
                OpenFileDialog1.InitialDirectory = kihonpath
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If

        Else
            OpenFileDialog1.InitialDirectory = DATADRIVE


        End If

        OpenFileDialog1.Filter = "温熱Check用ファイル(*.nkbn)|*.nkbn"
        OpenFileDialog1.FileName = ""
        BUTTON = OpenFileDialog1.ShowDialog()
        If BUTTON = Windows.Forms.DialogResult.OK Then
            ' FileSinki, the same routine the new button calls, runs before data_read so the new
            ' file's values are loaded onto a freshly reset form.
            FileSinki()
            Call data_read()
            ' DATADRIVE is emptied here because the loop below rebuilds it by appending each
            ' folder segment.
            DATADRIVE = ""
            SUPPL = Replace(OpenFileDialog1.FileName, "/", "\")
            ' Splits the chosen path at each backslash into folder and file name. Example:
            ' "C:\data\a.nkbn" gives DATADRIVE "C:\data" and FileName "a.nkbn", at any depth.
            Do
                If InStr(SUPPL, "\") > 0 Then
                    DATADRIVE += Strings.Left(SUPPL, InStr(SUPPL, "\"))
                    SUPPL = Mid(SUPPL, InStr(SUPPL, "\") + 1)
                Else
                    Exit Do
                End If
            Loop
            ' Drops the trailing backslash left by the last appended segment.
            DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)
            FileName = SUPPL
            Me.Text = "温熱Ｃｈｅｃｋ５ ver" & VERSION & _
           "　　" & Komoku(0)
        End If
        Me.TabControl1.Enabled = True
        Me.ToolStrip1.Enabled = True

    End Sub

    ''' <summary>
    ''' Saves the form data through savefile, but only when YukoKigenChk2 is True; otherwise a
    ''' message is shown and nothing happens.
    ''' </summary>
    Private Sub ToolStrip保存_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip保存.Click

        Dim BUTTON As DialogResult
        Dim kihonpath As String = ""    'システム関連ファイルパス取得用
        If YukoKigenChk2 = True Then

        Else
            MessageBox.Show("性能表示計算仕様ではないので、保存できません。", "保存不能", _
    MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If

        Me.SaveFileDialog1.OverwritePrompt = True

        Me.TabControl1.Enabled = False
        Me.ToolStrip1.Enabled = False

        kihonpath = KihonFolder

        ' Chooses the starting folder by the same rule as the open handler.
        If DATADRIVE = "" Then

            '基本データフォルダの存在チェック
            If System.IO.Directory.Exists(kihonpath) Then
                Me.SaveFileDialog1.InitialDirectory = kihonpath
            Else
                Me.SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If

        Else
            Me.SaveFileDialog1.InitialDirectory = DATADRIVE

        End If

        Me.SaveFileDialog1.Filter = "温熱Check用ファイル(*.nkbn)|*.nkbn"
        ' Fills the dialog with the remembered name without its extension, cut at the first dot;
        ' for example, "plan.v2.nkbn" becomes "plan". FileName itself is shortened as well.
        If FileName = "" Then
            Me.SaveFileDialog1.FileName = ""
        Else
            If InStr(FileName, ".") > 0 Then
                FileName = Strings.Left(FileName, InStr(FileName, ".") - 1)
            End If
            Me.SaveFileDialog1.FileName = FileName
        End If

        BUTTON = Me.SaveFileDialog1.ShowDialog()

        ' On cancel, savefile is not called and the title is left as it was.
        If BUTTON = Windows.Forms.DialogResult.OK Then
            Call savefile()
            Me.Text = "温熱Ｃｈｅｃｋ５ ver" & VERSION & _
       "　　" & Komoku(0)
        End If
        Me.TabControl1.Enabled = True
        Me.ToolStrip1.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs for the radio being unchecked as well as the one being checked; it reads all six
    ''' buttons, and if none is checked Chiiki keeps its old value.
    ''' </summary>
    Private Sub Radio地域区分_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        Radio地域区分１.CheckedChanged, Radio地域区分２.CheckedChanged, Radio地域区分３.CheckedChanged, Radio地域区分４.CheckedChanged, _
      Radio地域区分５.CheckedChanged, Radio地域区分６.CheckedChanged

        If Me.Radio地域区分１.Checked Then Chiiki = 1
        If Me.Radio地域区分２.Checked Then Chiiki = 2
        If Me.Radio地域区分３.Checked Then Chiiki = 3
        If Me.Radio地域区分４.Checked Then Chiiki = 4
        If Me.Radio地域区分５.Checked Then Chiiki = 5
        If Me.Radio地域区分６.Checked Then Chiiki = 6

        ' With grade 3, region 1 disables the not-airtight option, and any region change forces
        ' airtight back on and sets Kimitu to 1. With grade 2, region 1 disables the large-wall
        ' option. Disabling a radio does not uncheck it.
        If Tokyu = 3 Then

            If Chiiki = 1 Then
                Me.Radio気密住宅以外.Enabled = False
            Else
                Me.Radio気密住宅以外.Enabled = True
            End If

            Me.Radio気密住宅.Enabled = True
            Me.Radio気密住宅.Checked = True
            Kimitu = 1

        ElseIf Tokyu = 2 Then

            If Chiiki = 1 Then
                Me.Radio大壁造.Enabled = False
            Else
                Me.Radio大壁造.Enabled = True
            End If

        End If

    End Sub


    ''' <summary>
    ''' Reads the three grade radios instead of sender, so every triggering event reaches the same
    ''' branch for the same state.
    ''' </summary>
    Private Sub Radio等級_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio等級２.CheckedChanged, Radio等級３.CheckedChanged, Radio等級４.CheckedChanged

        If Me.Radio等級２.Checked = True Then

            ' The radios are checked first and the fields set afterwards, because checking them
            ' fires handlers that write Kimitu and DannetuKoho. The explicit values below
            ' (KabeSyurui 1, Kimitu 0, DannetuKoho 0) therefore win.
            Tokyu = 2

            Me.Radio真壁造.Checked = True
            Me.Radio気密住宅.Checked = True
            Me.Radio充填断熱工法.Checked = True

            Group等級２.Enabled = True
            Group等級３.Enabled = False
            Group等級４.Enabled = False

            KabeSyurui = 1
            Kimitu = 0
            DannetuKoho = 0

            Me.Radio屋根１.Checked = True
            Me.Radio壁１.Checked = True
            Me.Radio床外気１.Checked = True
            Me.Radio床他１.Checked = True

            ' Set after the radio changes so they override any panel visibility the insulation
            ' handler applied when fill insulation was checked.
            Panel屋根.Visible = True
            Panel天井.Visible = False
            Panel壁.Visible = True
            Panel床外気.Visible = True
            Panel床他.Visible = True
            Panel土間外気.Visible = False
            Panel土間他.Visible = False

            If Chiiki = 1 Then
                Me.Radio大壁造.Enabled = False
            Else
                Me.Radio大壁造.Enabled = True
            End If


        ElseIf Me.Radio等級３.Checked = True Then

            Tokyu = 3

            Me.Radio真壁造.Checked = True
            Me.Radio気密住宅.Checked = True
            Me.Radio充填断熱工法.Checked = True

            Group等級２.Enabled = False
            Group等級３.Enabled = True
            Group等級４.Enabled = False

            ' The enable set here is replaced at once by the region check below, which disables
            ' not-airtight only in region 1.
            Me.Radio気密住宅以外.Enabled = True

            If Chiiki = 1 Then
                Me.Radio気密住宅以外.Enabled = False
            Else
                Me.Radio気密住宅以外.Enabled = True
            End If

            ' Assigned after the radio changes so these values (KabeSyurui 0, Kimitu 1,
            ' DannetuKoho 0) replace whatever the wall, airtight and insulation handlers just
            ' wrote.
            KabeSyurui = 0
            Kimitu = 1
            DannetuKoho = 0

            Me.Radio屋根１.Checked = True
            Me.Radio壁１.Checked = True
            Me.Radio床外気１.Checked = True
            Me.Radio床他１.Checked = True
            Me.Radio土間外気１.Checked = True
            Me.Radio土間他１.Checked = True
            Panel屋根.Visible = True
            Panel天井.Visible = False
            Panel壁.Visible = True
            Panel床外気.Visible = True
            Panel床他.Visible = True
            Panel土間外気.Visible = True
            Panel土間他.Visible = True
        ElseIf Me.Radio等級４.Checked = True Then

            Tokyu = 4

            Me.Radio真壁造.Checked = True
            Me.Radio気密住宅.Checked = True
            Me.Radio充填断熱工法.Checked = True

            ' Grade 4 enables both the grade 3 and grade 4 groups and disables the not-airtight
            ' option in every region.
            Group等級２.Enabled = False
            Group等級３.Enabled = True
            Group等級４.Enabled = True
            Me.Radio気密住宅以外.Enabled = False


            ' As in the other branches, these values replace the ones the radio handlers wrote;
            ' Kimitu ends as 0 even though airtight is checked.
            KabeSyurui = 0
            Kimitu = 0
            DannetuKoho = 1

            Me.Radio屋根１.Checked = True
            Me.Radio天井１.Checked = True
            Me.Radio壁１.Checked = True
            Me.Radio床外気１.Checked = True
            Me.Radio床他１.Checked = True
            Me.Radio土間外気１.Checked = True
            Me.Radio土間他１.Checked = True

            Panel屋根.Visible = True
            Panel天井.Visible = True
            Panel壁.Visible = True
            Panel床外気.Visible = True
            Panel床他.Visible = True
            Panel土間外気.Visible = True
            Panel土間他.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Maps the checked roof radio to 1 through 6; if none is checked, Yane keeps its previous
    ''' value.
    ''' </summary>
    Private Sub Radio屋根_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio屋根１.CheckedChanged, Radio屋根２.CheckedChanged, _
            Radio屋根３.CheckedChanged, Radio屋根４.CheckedChanged, Radio屋根５.CheckedChanged, Radio屋根６.CheckedChanged

        If Me.Radio屋根１.Checked = True Then Yane = 1
        If Me.Radio屋根２.Checked = True Then Yane = 2
        If Me.Radio屋根３.Checked = True Then Yane = 3
        If Me.Radio屋根４.Checked = True Then Yane = 4
        If Me.Radio屋根５.Checked = True Then Yane = 5
        If Me.Radio屋根６.Checked = True Then Yane = 6
    End Sub

    ''' <summary>
    ''' Sets Tenjo the same way; the first ceiling option may also be checked from code by the grade
    ''' and insulation handlers.
    ''' </summary>
    Private Sub Radio天井_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio天井１.CheckedChanged, Radio天井２.CheckedChanged, _
            Radio天井３.CheckedChanged, Radio天井４.CheckedChanged, Radio天井５.CheckedChanged, Radio天井６.CheckedChanged

        If Me.Radio天井１.Checked = True Then Tenjo = 1
        If Me.Radio天井２.Checked = True Then Tenjo = 2
        If Me.Radio天井３.Checked = True Then Tenjo = 3
        If Me.Radio天井４.Checked = True Then Tenjo = 4
        If Me.Radio天井５.Checked = True Then Tenjo = 5
        If Me.Radio天井６.Checked = True Then Tenjo = 6
    End Sub

    ''' <summary>
    ''' Sets Kabe by the same 1 to 6 mapping.
    ''' </summary>
    Private Sub Radio壁_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio壁１.CheckedChanged, Radio壁２.CheckedChanged, _
           Radio壁３.CheckedChanged, Radio壁４.CheckedChanged, Radio壁５.CheckedChanged, Radio壁６.CheckedChanged

        If Me.Radio壁１.Checked = True Then Kabe = 1
        If Me.Radio壁２.Checked = True Then Kabe = 2
        If Me.Radio壁３.Checked = True Then Kabe = 3
        If Me.Radio壁４.Checked = True Then Kabe = 4
        If Me.Radio壁５.Checked = True Then Kabe = 5
        If Me.Radio壁６.Checked = True Then Kabe = 6
    End Sub

    ''' <summary>
    ''' Sets YukaGaiki by the same mapping.
    ''' </summary>
    Private Sub Radio床外気_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio床外気１.CheckedChanged, Radio床外気２.CheckedChanged, _
              Radio床外気３.CheckedChanged, Radio床外気４.CheckedChanged, Radio床外気５.CheckedChanged, Radio床外気６.CheckedChanged

        If Me.Radio床外気１.Checked = True Then YukaGaiki = 1
        If Me.Radio床外気２.Checked = True Then YukaGaiki = 2
        If Me.Radio床外気３.Checked = True Then YukaGaiki = 3
        If Me.Radio床外気４.Checked = True Then YukaGaiki = 4
        If Me.Radio床外気５.Checked = True Then YukaGaiki = 5
        If Me.Radio床外気６.Checked = True Then YukaGaiki = 6
    End Sub

    ''' <summary>
    ''' Sets YukaSonota by the same mapping.
    ''' </summary>
    Private Sub Radio床他_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio床他１.CheckedChanged, Radio床他２.CheckedChanged, _
        Radio床他３.CheckedChanged, Radio床他４.CheckedChanged, Radio床他５.CheckedChanged, Radio床他６.CheckedChanged

        If Me.Radio床他１.Checked = True Then YukaSonota = 1
        If Me.Radio床他２.Checked = True Then YukaSonota = 2
        If Me.Radio床他３.Checked = True Then YukaSonota = 3
        If Me.Radio床他４.Checked = True Then YukaSonota = 4
        If Me.Radio床他５.Checked = True Then YukaSonota = 5
        If Me.Radio床他６.Checked = True Then YukaSonota = 6
    End Sub

    ''' <summary>
    ''' Sets DomaGaiki by the same mapping.
    ''' </summary>
    Private Sub Radio土間外気_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio土間外気１.CheckedChanged, Radio土間外気２.CheckedChanged, _
              Radio土間外気３.CheckedChanged, Radio土間外気４.CheckedChanged, Radio土間外気５.CheckedChanged, Radio土間外気６.CheckedChanged

        If Me.Radio土間外気１.Checked = True Then DomaGaiki = 1
        If Me.Radio土間外気２.Checked = True Then DomaGaiki = 2
        If Me.Radio土間外気３.Checked = True Then DomaGaiki = 3
        If Me.Radio土間外気４.Checked = True Then DomaGaiki = 4
        If Me.Radio土間外気５.Checked = True Then DomaGaiki = 5
        If Me.Radio土間外気６.Checked = True Then DomaGaiki = 6
    End Sub

    ''' <summary>
    ''' Sets DomaSonota by the same mapping.
    ''' </summary>
    Private Sub Radio土間他_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio土間他１.CheckedChanged, Radio土間他２.CheckedChanged, _
        Radio土間他３.CheckedChanged, Radio土間他４.CheckedChanged, Radio土間他５.CheckedChanged, Radio土間他６.CheckedChanged

        If Me.Radio土間他１.Checked = True Then DomaSonota = 1
        If Me.Radio土間他２.Checked = True Then DomaSonota = 2
        If Me.Radio土間他３.Checked = True Then DomaSonota = 3
        If Me.Radio土間他４.Checked = True Then DomaSonota = 4
        If Me.Radio土間他５.Checked = True Then DomaSonota = 5
        If Me.Radio土間他６.Checked = True Then DomaSonota = 6
    End Sub

    ''' <summary>
    ''' Sets KabeSyurui to 1 or 2; the grade handler may later replace it with 0 or 1.
    ''' </summary>
    Private Sub Radio壁造_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio真壁造.CheckedChanged, Radio大壁造.CheckedChanged

        If Me.Radio真壁造.Checked = True Then KabeSyurui = 1
        If Me.Radio大壁造.Checked = True Then KabeSyurui = 2
    End Sub

    ''' <summary>
    ''' Sets Kimitu to 1 for airtight and 2 for not airtight.
    ''' </summary>
    Private Sub Radio気密住宅関連_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio気密住宅以外.CheckedChanged, Radio気密住宅.CheckedChanged
        If Me.Radio気密住宅.Checked = True Then Kimitu = 1
        If Me.Radio気密住宅以外.Checked = True Then Kimitu = 2
    End Sub

    ''' <summary>
    ''' Fill insulation sets DannetuKoho to 1, shows all seven panels and checks the first ceiling
    ''' and floor-other options. External insulation sets it to 2 and hides the ceiling and
    ''' floor-other panels. When the grade handler triggers this, its own visibility lines run
    ''' afterwards and take precedence.
    ''' </summary>
    Private Sub Radio断熱工法_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio充填断熱工法.CheckedChanged, Radio外張断熱工法.CheckedChanged
        If Me.Radio充填断熱工法.Checked = True Then
            DannetuKoho = 1
            Panel屋根.Visible = True
            Panel天井.Visible = True
            Panel壁.Visible = True
            Panel床外気.Visible = True
            Panel床他.Visible = True
            Panel土間外気.Visible = True
            Panel土間他.Visible = True
            Radio天井１.Checked = True
            Radio床他１.Checked = True

        ElseIf Me.Radio外張断熱工法.Checked = True Then
            DannetuKoho = 2
            Panel屋根.Visible = True
            Panel天井.Visible = False
            Panel壁.Visible = True
            Panel床外気.Visible = True
            Panel床他.Visible = False
            Panel土間外気.Visible = True
            Panel土間他.Visible = True
        End If


    End Sub

End Class
