Imports System.IO
Imports System.Reflection
Imports CyveVan
Imports CyveVan.Module1

''' <summary>Opening drawing files: data_read and the jobs that call it, the older readers, the DXF background.</summary>
Public Class DataReadTests

    ''' <summary>
    ''' The form under test. The constructor sets it, and History_NextStartShowsTheOpenedPlan
    ''' replaces it after a restart, so helpers such as History and Pick always act on the current
    ''' one.
    ''' </summary>
    Private Main As maincad

    Public Sub New()
        ' xUnit builds a new instance for each test. Cad.Shown closes a form still visible from
        ' the test before and resets Module1's fields to their first values, so no test sees
        ' another test's plan, locks or history.
        Main = Cad.Shown()
    End Sub

    ' Each array block savefileALL writes: in DataA?, base, row stride, rows, columns; filled with row * 100 + column.
    Private Function Blocks() As Object()()
        ' The last field is the module array that the open test reads each block back into.
        ' Example: CadData rows 1..1000 and columns 0..15 live in A from 180 with stride 20, so
        ' cell (1, 15) sits at A(215) and holds 115. SinData and KabeYoso are each split over two
        ' bases, and their slot ranges do not overlap.
        Return {New Object() {True, 180, 20, 1, 1000, 0, 15, CadData}, New Object() {True, 21980, 20, 1, 100, 0, 19, SinData},
            New Object() {True, 30000, 10, 1, 100, 20, 29, SinData}, New Object() {True, 25000, 20, 1, 200, 0, 10, JusokuData},
            New Object() {False, 100, 10, 1, 1000, 0, 9, DxfDataX}, New Object() {False, 10200, 10, 1, 1000, 0, 9, DxfDataY},
            New Object() {False, 20300, 10, 0, 100, 0, 9, MensekiData}, New Object() {False, 21400, 10, 0, 100, 0, 9, KabetyoData},
            New Object() {False, 34000, 10, 1, 20, 0, 9, NanameSinData}, New Object() {False, 34500, 10, 0, 19, 0, 9, KabeYoso},
            New Object() {False, 34700, 10, 0, 19, 10, 19, KabeYoso}}
    End Function

    ''' <summary>
    ''' Enumerable.Range takes a start and a count, so each count is last - first + 1 and both ends
    ''' are included. The KabeYoso block with rows 0..19 and columns 0..9 gives 200 pairs, with row
    ''' 0 first.
    ''' </summary>
    Private Function Cells(ByVal b As Object()) As IEnumerable(Of Integer())
        Return From r In Enumerable.Range(b(3), b(4) - b(3) + 1) From c In Enumerable.Range(b(5), b(6) - b(5) + 1) Select {r, c}
    End Function

    ''' <summary>A plan in the layout savefileALL writes (its licence check lets no test reach the writing), put by FilePut as it does.</summary>
    Private Function Plan(ByVal name As String, Optional ByVal kabu As String = "試験邸", Optional ByVal sunpo3() As Object = Nothing) As String
        ' Two arrays of 36001 slots each, written one after the other. A slot left unset stays
        ' Nothing and is written as such.
        Dim A(36000) As Object, B(36000) As Object
        A(0) = "壁Ｃｈｅｃｋ５" : A(1) = VERSION
        A(8) = "住所２" : A(9) = "事務所２" : A(10) = kabu : A(18) = "静岡市"
        A(21) = 1 : A(22) = 1 : A(23) = 1 : A(24) = 1.5 : A(25) = 50
        A(26) = 2 : A(27) = 0 : A(28) = 1 : A(29) = 1 : A(30) = 0 : A(31) = 910.0! : A(32) = 1 : A(33) = 0.15 : A(34) = 1 : A(35) = 1 : A(36) = True
        A(37) = "2;1;1;1;10;11;12;13;2;34;50"
        A(40) = "1;2;3" : A(41) = False : A(42) = "a;b;c;d;e;f;g;h;i;j;k"
        A(43) = "2900;2800;2700" : A(44) = "2400;2400;2300;2000;1800;1200;900"
        A(45) = "材1;1;材2;2;材3;3;材4;4;材5;5;24;6" : A(47) = 4 : A(50) = True
        ' Several of these settings are checked back by the open test. The eleven letters in A(42)
        ' become Kanamono1(0) "a" to (10) "k", A(67) fills KanaITIRAN(3, 0..10), and A(71) and
        ' A(72) give TakakuYukaCount 3 and Kaku3Count 4.
        A(51) = 455 : A(57) = 2950 : A(67) = " ;1;2;3;4;5;6;7;8;9;10" : A(71) = 3 : A(72) = 4
        ' In a single-line If, both statements after Then belong to it. Without sunpo3, slots 75
        ' and 76 stay Nothing, as in a file written before those slots were used.
        If sunpo3 IsNot Nothing Then A(75) = sunpo3(0) : A(76) = sunpo3(1)
        For Each bl In Blocks()
            For Each rc In Cells(bl)
                ' bl(0) picks the array, and the slot is base + row * stride + column. For the
                ' CadData block, row 1 column 15 goes to A(180 + 20 + 15).
                If bl(0) Then A(bl(1) + rc(0) * bl(2) + rc(1)) = rc(0) * 100 + rc(1) Else B(bl(1) + rc(0) * bl(2) + rc(1)) = rc(0) * 100 + rc(1)
            Next
        Next
        ' These loose B slots lie outside every block's cell range, so they overwrite no block
        ' value. Values such as "55" and "ダンパ" are asserted back through Text屋根仕上重量11 and
        ' DanperName.
        B(0) = 1000 : B(34000) = 20
        B(22421) = 2 : B(22440) = "55" : B(22580) = True
        B(35000) = 1.2 : B(35001) = 1.1 : B(35103) = True : B(35121) = "合板床" : B(35122) = 1.5
        B(35500) = "ダンパ" : B(35501) = 1 : B(35502) = True : B(35503) = 2 : B(35510) = "4;5;6;7" : B(35744) = 9
        Dim path = KihonFolder & "\" & name
        ' Binary mode does not truncate. Without the delete, FilePut would write over the start of
        ' an older, longer file and leave its tail behind.
        If File.Exists(path) Then File.Delete(path)
        FileOpen(9, path, OpenMode.Binary, OpenAccess.Write)
        FilePut(9, A)
        FilePut(9, B)
        FileClose(9)
        Return path
    End Function

    ''' <summary>
    ''' Fills all 20 history slots, blank beyond the given paths, and sets the count. It then queues
    ''' the message-box answers and raises the history MouseUp on the first item. A left button
    ''' opens the path; a right button offers to remove it.
    ''' </summary>
    Private Sub History(ByVal paths() As String, ByVal button As MouseButtons, ParamArray answers() As DialogResult)
        For i = 0 To 19
            KOJIFOLDA(i) = If(i < paths.Length, paths(i), "")
        Next
        KOJIFOLDACount = paths.Length
        Dialogs.Answer(answers)
        Dialogs.CallRoutine(Main, "読込履歴ToolStripMenuItem_MouseUp", Main.読込履歴01ToolStripMenuItem, New MouseEventArgs(button, 1, 0, 0, 0))
    End Sub

    <Fact>
    Public Sub Open_APlanInAnotherFolder_EveryArrayAndSettingBack_LockedByThisPc()
        ' a "/" path, as Mono's dialog gives it, in a folder other than the one the dialog starts in
        Dim folder = Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "/図面").FullName
        ' The plan is copied to a folder other than KihonFolder, so the test can check that
        ' DATADRIVE follows the file.
        Dim path = folder & "/plan.kkbn"
        File.Copy(Plan("plan.kkbn"), path, True)
        ' Removes a lock file left by an earlier run, so the open finds no lock and takes it for
        ' this PC.
        File.Delete(folder & "/plan.$kbn")
        ' The open writes TorvetixWORKCHK.DAT into this folder, which is checked at the end of the
        ' test.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Templates))
        Dialogs.Answer()
        Pick(path)
        Main.開くToolStripMenuItem.PerformClick()
        Assert.Empty(Dialogs.Texts)
        Assert.True(Main.ファイルToolStripMenuItem.Enabled And Main.ToolStrip1.Enabled And Main.TabControl1.Enabled)
        Assert.Equal("壁Ｃｈｅｃｋ５　　　試験邸", Main.Text)
        ' DATADRIVE is held with "\" separators, so it is compared in "/" form.
        Assert.Equal(folder, DATADRIVE.Replace("\", "/"))

        For Each bl In Blocks()
            For Each rc In Cells(bl)
                ' Both sides are compared as Double because the value read back can be any numeric
                ' type, while the value written was an Integer such as 115.
                Assert.Equal(CDbl(rc(0) * 100 + rc(1)), CDbl(DirectCast(bl(7), Array).GetValue(rc(0), rc(1))))
            Next
        Next
        Assert.Equal({"試験邸", "静岡市", "住所２", "事務所２"}, {Main.Text工事名称.Text, Main.Text工事場所.Text, Main.Text設計住所２.Text, Main.Text設計事名２.Text})
        Assert.Equal("plan.kkbn", FileName)
        Assert.Equal(path, KOJIFOLDA(0))
        Assert.True(Main.Radio２階建.Checked And Main.Radio重い屋根建物.Checked And Main.Radio２種地盤.Checked And Main.Radio偏心１５.Checked)
        Assert.True(Main.Radio耐震等級２.Checked And Main.Radio耐風等級２.Checked And Main.Radio耐風基準34.Checked And Main.Radio地域係数10.Checked)
        Assert.True(Main.Radio屋根仕上22.Checked And Main.Check外壁開口面積率1.Checked And Main.Check制震使用.Checked And Main.任意軸名ToolStripMenuItem.Checked)
        Assert.Equal({"55", "1.50", "455", "2950"}, {Main.Text屋根仕上重量11.Text, Main.Text床倍率1.Text, Main.Text100.Text, Main.Text階高平家.Text})
        Assert.Equal({"a", "k"}, {Kanamono1(0), Kanamono1(10)})
        Assert.Equal({" ", "10"}, {KanaITIRAN(3, 0), KanaITIRAN(3, 10)})
        Assert.Equal({3, 4}, {TakakuYukaCount, Kaku3Count})
        Assert.Equal({7.0, 9.0}, {CDbl(YaneYukaJuryo(7)), CDbl(KyokaiData(4, 4))})
        Assert.False(HozonCHK)
        ' The lock file's first line names the PC that holds it. HAYAIMONOGATI is True only when
        ' this PC took the lock; Lock_HeldByAnotherPc shows it False after a read-only open.
        Assert.Equal(My.Computer.Name, File.ReadAllLines(folder & "/plan.$kbn")(0))
        Assert.True(HAYAIMONOGATI)
        Assert.Equal("試験邸", File.ReadAllLines(Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "/TorvetixWORKCHK.DAT")(0))

        ' the summary tab hands the values back, as each switch to a floor does
        Dialogs.CallRoutine(Main, "概要設定１")
        ' 概要設定１ copies the summary controls filled by the open back into the module variables. A
        ' wrong pairing of control and variable fails one of these values.
        Assert.Equal({1.0, 1.0, 2.0, 34.0, 0.15, 910.0, 1.5, 2950.0}, {CDbl(Kaidate), CDbl(YaneSyurui), CDbl(TaiSinTokyu), CDbl(KijunHusoku), CDbl(KyoyoHensinRitu), CDbl(GRID), CDbl(TokuYukaSiyo(0, 1)), CDbl(KaiTakasa(0))})
        Assert.Equal({1, 24}, {CInt(JibanSyurui), CInt(MenZaiSeino(5, 0))})
        Assert.Equal({"試験邸", "ダンパ"}, {CStr(Komoku(0)), CStr(DanperName)})

        ' closing releases the lock
        Cad.Close()
        ' Closing the form deletes the lock file the open created.
        Assert.False(File.Exists(folder & "/plan.$kbn"))
    End Sub

    <Fact>
    Public Sub History_NextStartShowsTheOpenedPlan()
        Dim path = Plan("rireki.kkbn")
        History({path}, MouseButtons.Left)
        Cad.Close()
        ' Start, not Shown, is used because the form is already closed. The fields are reset to
        ' their first values, so the history item must be rebuilt from what the program kept
        ' outside Module1.
        Main = Cad.Start()
        Assert.True(Main.読込履歴ToolStripMenuItem.Enabled)
        Assert.True(Main.読込履歴01ToolStripMenuItem.Available)
        Assert.Equal(path, Main.読込履歴01ToolStripMenuItem.Text)
        ' Only one path was opened, so the second history item stays hidden.
        Assert.False(Main.読込履歴02ToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub Lock_HeldByAnotherPc_OpensReadOnly_SameNameSaveRefused_ThisPcTakesItOver()
        Dim path = Plan("lock.kkbn")
        Dim lock = KihonFolder & "\lock.$kbn"
        ' The lock names another PC. The Yes answer below accepts opening the plan read-only, and
        ' the first message names that PC.
        File.WriteAllLines(lock, {"OTHERPC", "", ""})
        History({path}, MouseButtons.Left, DialogResult.Yes)
        Assert.Contains("OTHERPC", Dialogs.Texts(0))
        Assert.False(HAYAIMONOGATI)
        Assert.Equal("試験邸", Main.Text工事名称.Text)
        Dialogs.Answer()
        ' On a read-only plan, overwrite-saving under the same name is refused with a read-only
        ' message.
        Dialogs.CallRoutine(Main, "上書保存操作")
        Assert.Contains("読込専用", Dialogs.Texts(0))

        ' A lock with this PC's own name is reported as this PC's and needs two Yes answers. After
        ' that, HAYAIMONOGATI shows the lock is taken over.
        File.WriteAllLines(lock, {My.Computer.Name, "", ""})
        History({path}, MouseButtons.Left, DialogResult.Yes, DialogResult.Yes)
        Assert.Contains("このＰＣ", Dialogs.Texts(0))
        Assert.True(HAYAIMONOGATI)
    End Sub

    <Fact>
    Public Sub History_RightClickRemovesALine_ClearEmptiesIt_MissingFileIsOffered()
        ' Right-click with Yes removes the first line. "b" moves up to slot 0, slot 1 becomes "",
        ' and the count drops from 2 to 1.
        History({"\x\a.kkbn", "\x\b.kkbn"}, MouseButtons.Right, DialogResult.Yes)
        Assert.Equal({"\x\b.kkbn", ""}, {KOJIFOLDA(0), KOJIFOLDA(1)})
        Assert.Equal(1, KOJIFOLDACount)
        Assert.Equal("\x\b.kkbn", Main.読込履歴01ToolStripMenuItem.Text)

        ' For a path that does not exist, a No answer keeps it in the history.
        History({"\x\a.kkbn"}, MouseButtons.Left, DialogResult.No)
        Assert.Contains("存在していません", Dialogs.Texts(0))
        Assert.Equal("\x\a.kkbn", KOJIFOLDA(0))

        Dialogs.Answer(DialogResult.Yes)
        ' Clearing with Yes sets the count to 0 and blanks the slots.
        Main.読込履歴クリアToolStripMenuItem.PerformClick()
        Assert.Equal(0, KOJIFOLDACount)
        Assert.Equal("", KOJIFOLDA(0))
    End Sub

    ''' <summary>
    ''' The seen callback runs while the dialog stands in as shown, so a test can sample state
    ''' during the open.
    ''' </summary>
    Private Sub Pick(ByVal path As String, Optional ByVal seen As Action = Nothing)
        Dialogs.Pick(Main.OpenFileDialog1, path, seen)
    End Sub

    <Fact>
    Public Sub ToolbarOpen_StopsAutosaveWhileLoading_AsTheMenuDoes()
        Dim path = Plan("bar.kkbn", "ツールバー邸")
        ' during starts True, so the False asserted below proves that the callback ran and saw
        ' Timer2 stopped. The later True shows the timer is restarted after loading.
        Dim during As Boolean = True
        JidoHozonChk = True
        Main.Timer2.Enabled = True
        HozonCHK = False
        Dialogs.Answer()
        Pick(path, Sub() during = Main.Timer2.Enabled)
        Main.ToolStrip開く.PerformClick()
        Assert.False(during)
        Assert.True(Main.Timer2.Enabled)
        Assert.Equal("ツールバー邸", Main.Text工事名称.Text)
        Assert.Equal("bar.kkbn", FileName)
        JidoHozonChk = False
        Main.Timer2.Enabled = False
    End Sub

    <Fact>
    Public Sub DefaultFolder_OpensTheDialogThere_SwapsTheCurrentToTheBackupFolder()
        ' A drive that does not exist. The default-folder command keeps it in TaihiDRIVE and
        ' points the dialog and DATADRIVE at KihonFolder.
        DATADRIVE = "\x"
        Dialogs.Answer(DialogResult.Yes, DialogResult.Yes)
        Dim shown As String = ""
        Pick(Plan("def.kkbn", "既定邸"), Sub() shown = Main.OpenFileDialog1.InitialDirectory)
        Main.デフォルトフォルダToolStripMenuItem.PerformClick()
        Assert.Equal(KihonFolder, shown)
        ' DATADRIVE ends up with "\" separators even when KihonFolder uses "/".
        Assert.Equal("\x", TaihiDRIVE)
        Assert.Equal("既定邸", Main.Text工事名称.Text)
        Assert.Equal(KihonFolder.Replace("/", "\"), DATADRIVE)
    End Sub

    <Fact>
    Public Sub AutoOpen_ReadsTheAutosaveFile()
        Plan("AUTOSAVE.kkbn", "自動保存邸")
        Main.AUTO開くToolStripMenuItem.Visible = True
        Dialogs.Answer()
        Main.AUTO開くToolStripMenuItem.PerformClick()
        Assert.Equal("自動保存邸", Main.Text工事名称.Text)
        Assert.Equal("AUTOSAVE.kkbn", FileName)
        ' 115 is row 1 * 100 + column 15, as Plan writes it, which shows the autosave file was
        ' read in full.
        Assert.Equal(115.0, CDbl(CadData(1, 15)))
    End Sub

    <Fact>
    Public Sub DragAndDrop_OpensAnOlderTa3File_BrokenKkbnStartsANewPlan()
        ' the .ta3 layout data_read3 reads: summary at 20..31, elements at 1000 + row * 40
        Dim Bp(36000) As Object, Bp1(36000) As Object
        ' Row 1 starts at 1000 + 40 = 1040.
        Bp(20) = "旧形式邸" : Bp(100) = 0 : Bp(101) = 1 : Bp(200) = 1 : Bp(202) = 3640
        For c = 0 To 15
            ' Column 0 gets 1 and columns 1..15 get c * 10, so CadData(1, 15) must come back as
            ' 150.
            Bp(1040 + c) = If(c = 0, 1, c * 10)
        Next
        Dim path = KihonFolder & "\old.ta3"
        FileOpen(9, path, OpenMode.Binary, OpenAccess.Write)
        FilePut(9, Bp)
        FilePut(9, Bp1)
        FileClose(9)
        Drop(path, DialogResult.Yes)
        Assert.Equal("旧形式邸", Main.Text工事名称.Text)
        Assert.True(Main.Radio２階建.Checked)
        Assert.Equal({910.0, 150.0}, {CDbl(GRID), CDbl(CadData(1, 15))})
        Assert.Equal("old.ta3", FileName)

        ' Text that no reader accepts. The drop shows a can't-read message, starts a new plan with
        ' an empty name, and still writes this PC's lock.
        File.WriteAllText(KihonFolder & "\broken.kkbn", "壊れた")
        Drop(KihonFolder & "\broken.kkbn")
        Assert.Contains("読み込みできません", Dialogs.Texts(0))
        Assert.Equal("", Main.Text工事名称.Text)
        Assert.Equal(My.Computer.Name, File.ReadAllLines(KihonFolder & "\broken.$kbn")(0))
    End Sub

    Private Sub Drop(ByVal path As String, ParamArray answers() As DialogResult)
        Dialogs.Answer(answers)
        ' A FileDrop holding one path, passed straight to the panel's DragDrop handler.
        Dim data As New DataObject(DataFormats.FileDrop, New String() {path})
        Dialogs.CallRoutine(Main, "Panelドラッグドロップ_DragDrop", Main.Panelドラッグドロップ, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>Three lines of a 4000 x 4000 frame from (1000, 2000), each point moved by d, after the sections given.</summary>
    Private Function Dxf(Optional ByVal path As String = Nothing, Optional ByVal d As Double = 0, Optional ByVal sections As String = "") As String
        If path Is Nothing Then path = KihonFolder & "\back.dxf"
        ' Any sections given, such as TABLES, come before ENTITIES, and group 8 puts each line on
        ' layer 0.
        Dim s As New Text.StringBuilder(sections & "  0" & vbCrLf & "SECTION" & vbCrLf & "  2" & vbCrLf & "ENTITIES" & vbCrLf)
        Dim l = {1000, 2000, 5000, 2000, 5000, 2000, 5000, 6000, 1000, 6000, 1000, 2000}
        ' With i = 0, 4 and 8, three LINE entities are written: (1000,2000)-(5000,2000),
        ' (5000,2000)-(5000,6000) and (5000,6000)-(1000,6000). Codes 10/20 hold the start and
        ' 11/21 the end.
        For i = 0 To 8 Step 4
            s.Append($"  0{vbCrLf}LINE{vbCrLf}  8{vbCrLf}0{vbCrLf} 10{vbCrLf}{l(i) + d}{vbCrLf} 20{vbCrLf}{l(i + 1) + d}{vbCrLf} 11{vbCrLf}{l(i + 2) + d}{vbCrLf} 21{vbCrLf}{l(i + 3) + d}{vbCrLf}")
        Next
        File.WriteAllText(path, s.Append("  0" & vbCrLf & "ENDSEC" & vbCrLf & "  0" & vbCrLf & "EOF" & vbCrLf).ToString())
        Return path
    End Function

    <Fact>
    Public Sub NewDxf_UpperRightAndLowerLeftOrigins_MoveThatCornerToZero()
        Dim path = Dxf()
        JikuHyoji = 0 : Kaisu = 1
        Pick(path)
        ' An upper-right origin moves (5000, 6000) to zero, so the first line becomes (-4000,
        ' -4000)-(0, -4000).
        Main.原点右上ToolStripMenuItem.PerformClick()
        Assert.Equal(3, DxfData1count)
        Assert.Equal({-4000.0, -4000.0, 0.0, -4000.0}, Enumerable.Range(1, 4).Select(Function(c) CDbl(DxfData1(1, c))))
        Pick(path)
        Main.原点左下ToolStripMenuItem.PerformClick()
        ' A lower-left origin moves (1000, 2000) to zero, so the same line becomes (0, 0)-(4000,
        ' 0).
        Assert.Equal({0.0, 0.0, 4000.0, 0.0}, Enumerable.Range(1, 4).Select(Function(c) CDbl(DxfData1(1, c))))
    End Sub

    ' More than 11 levels down, with "/" as Mono's dialog gives it.
    Private Function Deep() As String
        Return Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "/a/b/c/d/e/f/g/h/i/j/k").FullName
    End Function

    <Fact>
    Public Sub NewDxf_DeepFolder_ALayerNamedText_EveryLineRead_HalfUnitCornerAtZero_FolderRemembered()
        Dim tables = String.Join(vbCrLf, "  0", "SECTION", "  2", "TABLES", "  0", "TABLE", "  2", "LAYER", "  0", "LAYER", "  2", "TEXT", " 70", "0", " 62", "7", "  6", "CONTINUOUS", "  0", "ENDTAB", "  0", "ENDSEC", "")
        ' With d = 0.5, the lower-left corner is (1000.5, 2000.5). Moving it to zero gives the
        ' same whole numbers as d = 0, and the layer named TEXT must not stop the three lines from
        ' being read.
        Dim path = Dxf(Deep() & "/deep.dxf", 0.5, tables)
        JikuHyoji = 0 : Kaisu = 1
        Pick(path)
        Main.原点左下ToolStripMenuItem.PerformClick()
        Assert.Equal(3, DxfData1count)
        Assert.Equal({0.0, 0.0, 4000.0, 0.0}, Enumerable.Range(1, 4).Select(Function(c) CDbl(DxfData1(1, c))))
        ' DXFDRIVE keeps the deep folder, with "\" separators.
        Assert.Equal(Deep().Replace("/", "\"), DXFDRIVE)
    End Sub

    <Fact>
    Public Sub Open_APlanMoreThanElevenLevelsDeep_FileNameHoldsNoFolder()
        Dim path = Deep() & "/deep.kkbn"
        File.Copy(Plan("deep.kkbn"), path, True)
        File.Delete(Deep() & "/deep.$kbn")
        Dialogs.Answer()
        Pick(path)
        Main.開くToolStripMenuItem.PerformClick()
        ' FileName keeps only the file name, without the eleven folders above it.
        Assert.Equal("deep.kkbn", FileName)
        Assert.Equal(Deep(), DATADRIVE.Replace("\", "/"))
        ' and dropped on the window, which has no depth refusal
        Drop(path, DialogResult.Yes, DialogResult.Yes)
        Assert.Equal("deep.kkbn", FileName)
    End Sub

    <Fact>
    Public Sub Open_AnotherPlanLockedReadOnlyOrTakenOver_ReleasesTheLockHeldBefore()
        Dim a = Plan("held.kkbn"), b = Plan("other.kkbn"), c = Plan("mine.kkbn")
        ' held has no lock, and other is locked by another PC. The Yes answer below opens other
        ' read-only, and that must delete held's lock.
        File.Delete(KihonFolder & "/held.$kbn")
        File.WriteAllLines(KihonFolder & "/other.$kbn", {"OTHERPC", "", ""})
        Dialogs.Answer()
        Pick(a)
        Main.開くToolStripMenuItem.PerformClick()
        Assert.True(File.Exists(KihonFolder & "/held.$kbn"))
        Dialogs.Answer(DialogResult.Yes)
        Pick(b)
        Main.開くToolStripMenuItem.PerformClick()
        Assert.False(HAYAIMONOGATI)
        Assert.False(File.Exists(KihonFolder & "/held.$kbn"))

        ' the same for a lock of this PC taken over, after a plan of its own
        File.Delete(KihonFolder & "/held.$kbn")
        Dialogs.Answer()
        Pick(a)
        Main.開くToolStripMenuItem.PerformClick()
        ' Here mine is locked with this PC's name. Taking it over after opening held must delete
        ' held's lock and keep mine's.
        File.WriteAllLines(KihonFolder & "/mine.$kbn", {My.Computer.Name, "", ""})
        Dialogs.Answer(DialogResult.Yes, DialogResult.Yes)
        Pick(c)
        Main.開くToolStripMenuItem.PerformClick()
        Assert.True(HAYAIMONOGATI)
        Assert.False(File.Exists(KihonFolder & "/held.$kbn"))
        Assert.True(File.Exists(KihonFolder & "/mine.$kbn"))
        ' and a read-only open from the history releases it
        History({b}, MouseButtons.Left, DialogResult.Yes)
        ' Opening b read-only from the history deletes the lock taken over on mine.
        Assert.False(File.Exists(KihonFolder & "/mine.$kbn"))
    End Sub

    <Fact>
    Public Sub BackData_SavedDiscardedAndLoadedAgain()
        Main.OpenFileDialog1.FileName = Dxf()
        JikuHyoji = 0 : Kaisu = 1
        ' The dialog is bypassed: the file name is set directly and the origin choice is set
        ' before data_readDXF is called.
        DXF_GentenIchi = 2
        Dialogs.CallRoutine(Main, "data_readDXF")
        Dialogs.Answer()
        Dialogs.CallRoutine(Main, "読込バックデータ保存ToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Contains("完了", Dialogs.Texts(0))
        Dialogs.Answer(DialogResult.Yes)
        Dialogs.CallRoutine(Main, "読込バックデータ破棄ToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Equal(0, DxfData1count)
        ' After the save and the discard, which empties DxfData1count to 0, reloading brings back
        ' all 3 lines. DxfData1(1, 3) is 4000, as in the lower-left case.
        Dialogs.CallRoutine(Main, "保存ＤＡＴＡ読込ToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Equal(3, DxfData1count)
        Assert.Equal(4000.0, CDbl(DxfData1(1, 3)))
    End Sub

    <Fact>
    Public Sub Open_TheSizeTablesThirdRowComesBack_AnOlderFileKeepsTheDefaults()
        ' slots 71 and 72 hold the two counts, so KakuSunpo(2, 0) and (2, 1) are kept in 75 and 76
        Dim defaults = {Main.Text300.Text, Main.Text301.Text}
        ' The control values read above count as defaults. This plan writes 2650 and 1200 into
        ' A(75) and A(76), which should appear in Text300 and Text301.
        Drop(Plan("sunpo.kkbn", , {2650.0, 1200.0}))
        Assert.Equal({"2650", "1200"}, {Main.Text300.Text, Main.Text301.Text})
        Assert.Equal({3, 4}, {TakakuYukaCount, Kaku3Count})
        ' a file saved before holds nothing there
        Drop(Plan("sunpo0.kkbn"))
        ' The plan without sunpo3 has Nothing in both slots, so the two boxes go back to the
        ' values read before the first drop.
        Assert.Equal(defaults, {Main.Text300.Text, Main.Text301.Text})
    End Sub

End Class
