Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads a .kkbn/.kkb file written by savefileALL: DataA first, then DataB, each slot back to
    ''' the value it was taken from, then hands the values on to the form as data_read2 and
    ''' data_read3 do. FileChk picks the source: 100 the autosave file, 110 the first ListBox1
    ''' item, 111 RirekiName, anything else the file dialog.
    ''' </summary>
    Private Sub data_read()
        Dim io, IIU As Integer
        Dim str1 As String
        Dim buf() As String
        ' Both arrays cover indexes 0 to 36000, which is 36001 slots each. The highest slot read
        ' from DataA is 31029 (SinData row 100, column 29); the highest from DataB is 35744
        ' (KyokaiData(4, 4)).
        Dim DataA(36000) As Object
        Dim DataB(36000) As Object

        ' Any runtime error from here on jumps to FileReadError. That includes a missing ListBox1
        ' item, a file shorter than the two arrays, or a semicolon field list with too few parts.
        ' The handler then replaces whatever was half loaded with a new project.
        On Error GoTo FileReadError

        ' The wait cursor is put back on each way out: the missing-file exit, after the form is
        ' filled, and in the error handler.
        Cursor.Current = Cursors.WaitCursor

        If FileChk = 100 Then
            str1 = KihonFolder & "\AUTOSAVE.kkbn"
        ElseIf FileChk = 110 Then
            ' If ListBox1 is empty, Item(0) raises an error, and the error handler deals with it
            ' rather than the Dir check below.
            str1 = ListBox1.Items.Item(0).ToString
        ElseIf FileChk = 111 Then
            str1 = RirekiName
        Else
            str1 = OpenFileDialog1.FileName
        End If
        ' Dir returns an empty string when nothing matches. The method then leaves without opening
        ' the file and without changing any loaded value, so the current project stays as it was.
        If Dir(str1) = "" Then
            'ファイルがない
            Cursor.Current = Cursors.Default
            MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Panel設計概要.Visible = True
            Exit Sub
        End If
        ' DataA and DataB are read in the order and at the size savefileALL writes them.
        fileNO = FreeFile()
        ' fileNO is a field, not a local. The error handler closes the same number, so an error
        ' during either FileGet still releases the file.
        FileOpen(fileNO, str1, OpenMode.Binary, OpenAccess.Read)
        FileGet(fileNO, DataA)
        FileGet(fileNO, DataB)
        FileClose(fileNO)

        '環境設定モードOFF
        GroupBox49.Visible = False
        ' The panel stays hidden while the controls are refilled. It is shown again at the end of
        ' the success path and at the end of the error path.
        Group壁率比面積.Visible = False
        Panel設計概要.Visible = False

        '■ＤＡＴＡＡ
        Komoku(10) = DataA(8)
        Komoku(11) = DataA(9)
        For io = 0 To 9
            Komoku(io) = DataA(io + 10)
        Next
        YaneSyurui = DataA(21)
        Kaidate = DataA(22)
        JibanSyurui = DataA(23)
        JibanBairitu = DataA(24)
        HuatuRyoku = DataA(25)
        LineCount = DataA(26)
        Kaku4Count = DataA(27)
        SinCount = DataA(28)
        XSinCount = DataA(29)
        YSinCount = DataA(30)
        GRID = DataA(31)
        MensekiCHK = DataA(32)
        KyoyoHensinRitu = DataA(33)
        JusokuCount = DataA(34)
        ' JusokuChk is True only when the stored value equals 1; any other value, including an
        ' empty slot, gives False.
        JusokuChk = (DataA(35) = 1)
        OmomiChk = DataA(36)

        ' Slot 37 must split into at least 11 fields. Fields 4 to 7 fill TaiSinKabeRyo(0) to (3).
        ' Val turns a non-numeric field into 0 rather than failing.
        buf = Split(DataA(37), ";")
        TaiSinTokyu = Val(buf(0))
        TiikiKeisu = Val(buf(1))
        TasetuTiku = Val(buf(2))
        SekisetuHukasa = Val(buf(3))
        For io = 0 To 3
            TaiSinKabeRyo(io) = Val(buf(io + 4))
        Next
        TaiHuTokyu = Val(buf(8))
        KijunHusoku = Val(buf(9))
        TaiHuKabeRyo = Val(buf(10))

        YukaGoseiCount = DataA(38)
        YukaKukakuCount = DataA(39)
        ' Only YaneYukaJuryo(1) to (3) come from DataA; (4) to (7) are filled later from
        ' DataB(35510), and both sets are needed by the YukaJuryo choice at the end.
        buf = Split(DataA(40), ";")
        For io = 1 To 3
            YaneYukaJuryo(io) = Val(buf(io - 1))
        Next
        KanaKanriCHK = DataA(41)
        ' Slot 42 holds Kanamono when KanaKanriCHK is set, Kanamono1 otherwise.
        buf = Split(DataA(42), ";")
        For io = 0 To 10
            If KanaKanriCHK = True Then
                ' The 11 金物 fields are copied as text without Val, so whatever strings were saved
                ' come back unchanged.
                Kanamono(io) = buf(io)
            Else
                Kanamono1(io) = buf(io)
            End If
        Next
        buf = Split(DataA(43), ";")
        For io = 0 To 2
            UtinoriTakasa(io) = Val(buf(io))
        Next
        buf = Split(DataA(44), ";")
        For io = 0 To 6
            JUNTAITakasa(io) = Val(buf(io))
        Next
        ' Column 0 is the material name, column 1 the ratio.
        buf = Split(DataA(45), ";")
        ' The six material pairs sit side by side: pair io uses buf(io * 2) and buf(io * 2 + 1).
        ' So io = 5 reads buf(10) and buf(11), and the slot needs at least 12 fields.
        For io = 0 To 5
            MenZaiSeino(io, 0) = buf(io * 2)
            MenZaiSeino(io, 1) = Val(buf(io * 2 + 1))
        Next
        TutinuriKABEChk = DataA(46)
        YaneKobai = DataA(47)
        NSUJIKAICHK = DataA(48)
        TantyuKeisanCHK = DataA(49)
        Miman900Chk = DataA(50)

        ' savefileALL puts TakakuYukaCount and Kaku3Count into slots 71 and 72 after KakuSunpo(2, 0)
        ' and (2, 1), and keeps those two in 75 and 76; a file saved before holds nothing there,
        ' and they keep the values FileNew gave them.
        For io = 0 To 2
            For IIU = 0 To 3
                ' The slot is 51 + io * 10 + IIU. Row 0 reads 51 to 54, row 1 reads 61 to 64, and
                ' row 2 reads only columns 2 and 3, from 73 and 74; the test io < 2 Or IIU > 1
                ' skips (2, 0) and (2, 1).
                If io < 2 Or IIU > 1 Then KakuSunpo(io, IIU) = DataA(51 + io * 10 + IIU)
            Next
        Next
        ' IsNothing is True for a slot the file left empty, so only a value actually present
        ' replaces the one already held.
        If Not IsNothing(DataA(75)) Then KakuSunpo(2, 0) = DataA(75)
        If Not IsNothing(DataA(76)) Then KakuSunpo(2, 1) = DataA(76)
        ' The floor heights sit in slots 57 to 59, in the gap between KakuSunpo row 0 (51 to 54)
        ' and row 1 (61 to 64).
        KaiTakasa(0) = DataA(57)
        KaiTakasa(1) = DataA(58)
        KaiTakasa(2) = DataA(59)

        '金物表データ（KanaKanriCHK が False の時だけ保存されている）
        If KanaKanriCHK = False Then
            buf = Split(DataA(67), ";")
            For io = 0 To 10
                KanaITIRAN(3, io) = buf(io)
            Next
        End If
        Tekkin9Chk = DataA(70)
        ' Slots 71 and 72 are read as counts no matter what the file version is, so in older files
        ' these counts take whatever KakuSunpo values were stored there.
        TakakuYukaCount = DataA(71)
        Kaku3Count = DataA(72)

        For io = 0 To 2
            ' Each quantity has its own block of ten slots with floors 1 to 3 at its start: X in
            ' 81 to 83, Y in 91 to 93, and JisinRyoku in 101 to 103. Index 0 of these arrays is
            ' not read.
            MitukeMensekiX(io + 1) = DataA(81 + io)
            MitukeMensekiY(io + 1) = DataA(91 + io)
            JisinRyoku(io + 1) = DataA(101 + io)
        Next
        For io = 0 To 3
            For IIU = 0 To 3
                ' TakakuMenseki is packed four per row, in 111 to 126. The pair arrays are packed
                ' two per row, each from its own base of ten. For example, io = 3 and IIU = 1
                ' reads 131 + 7 = 138.
                TakakuMenseki(io, IIU) = DataA(111 + io * 4 + IIU)
            Next
            For IIU = 0 To 1
                HituyoKabe1P4X(io, IIU) = DataA(131 + io * 2 + IIU)
                HituyoKabe1P4Y(io, IIU) = DataA(141 + io * 2 + IIU)
                JusokuRituX(io, IIU) = DataA(151 + io * 2 + IIU)
                JusokuRituY(io, IIU) = DataA(161 + io * 2 + IIU)
                JusokuKabeRitu(io, IIU) = DataA(171 + io * 2 + IIU)
            Next
        Next

        ' DoEvents lets waiting window messages run between the large copy loops, so the form can
        ' repaint while the wait cursor is showing.
        System.Windows.Forms.Application.DoEvents()

        For io = 1 To 1000
            For IIU = 0 To 15
                ' Each CadData row has a 20-slot stride, but only columns 0 to 15 are read. Row 1
                ' reads 200 to 215, and row 1000 reads 20180 to 20195; row 0 is not loaded.
                CadData(io, IIU) = DataA(180 + io * 20 + IIU)
            Next
        Next
        For io = 1 To 100
            For IIU = 0 To 19
                ' Columns 0 to 19 of row io start at 21980 + io * 20, so row 1 reads 22000 to
                ' 22019. Columns 20 to 29 start at 30000 + io * 10 + IIU, so row 1, column 20
                ' reads 30030, and row 100, column 29 reads 31029.
                SinData(io, IIU) = DataA(21980 + io * 20 + IIU)
            Next
            For IIU = 20 To 29
                SinData(io, IIU) = DataA(30000 + io * 10 + IIU)
            Next
        Next
        For io = 1 To 200
            For IIU = 0 To 10
                ' JusokuData uses a 20-slot stride but only 11 columns. Row 1 reads 25020 to
                ' 25030, and row 200 reads 29000 to 29010.
                JusokuData(io, IIU) = DataA(25000 + io * 20 + IIU)
            Next
        Next
        ' DFSinCount starts equal to the loaded SinCount.
        DFSinCount = SinCount

        System.Windows.Forms.Application.DoEvents()

        '■設計概要へ渡す（概要設定１が読み返す順）
        ' As in FileNew, Saisyo1Chk keeps the boxes' handlers from asking or marking unsaved data.
        Saisyo1Chk = True
        ' The window title shows the project name from Komoku(0), or the file name when
        ' FormNameChk is set.
        If FormNameChk = False Then
            Me.Text = "壁Ｃｈｅｃｋ５　　　" & Komoku(0)
        Else
            Me.Text = "壁Ｃｈｅｃｋ５　　　" & FileName
        End If
        Text工事名称.Text = Komoku(0)
        Text設計郵便.Text = Komoku(1)
        Text設計住所１.Text = Komoku(2)
        Text設計事名１.Text = Komoku(3)
        Text設計氏名.Text = Komoku(4)
        Text設計電話.Text = Komoku(5)
        Text設計事登録.Text = Komoku(6)
        Text設計資格.Text = Komoku(7)
        Text工事場所.Text = Komoku(8)
        Text提出年月日.Text = Komoku(9)
        Text設計住所２.Text = Komoku(10)
        Text設計事名２.Text = Komoku(11)
        Text単位グリッド.Text = GRID

        ' Codes 0 to 2 pick a button. Any other code checks nothing, so the button left from
        ' before stays selected. The Kaidate and JibanSyurui groups below behave the same way.
        If YaneSyurui = 0 Then
            Radio軽い屋根建物.Checked = True
        ElseIf YaneSyurui = 1 Then
            Radio重い屋根建物.Checked = True
        ElseIf YaneSyurui = 2 Then
            Radio多雪区域建物.Checked = True
        End If
        If Kaidate = 0 Then
            Radio平家建.Checked = True
        ElseIf Kaidate = 1 Then
            Radio２階建.Checked = True
        ElseIf Kaidate = 2 Then
            Radio３階建.Checked = True
        End If
        If JibanSyurui = 0 Then
            Radio１種地盤.Checked = True
        ElseIf JibanSyurui = 1 Then
            Radio２種地盤.Checked = True
        ElseIf JibanSyurui = 2 Then
            Radio３種地盤.Checked = True
        End If
        ' Only a value exactly equal to 0.3 selects the 30% button; every other value falls to the
        ' 15% button.
        If KyoyoHensinRitu = 0.3 Then
            Radio偏心３０.Checked = True
        Else
            Radio偏心１５.Checked = True
        End If
        ' MensekiCHK 0 means the simple calculation, and any non-zero value means the exact area.
        If MensekiCHK = 0 Then
            Radio簡易計算.Checked = True
        Else
            Radio精算面積.Checked = True
        End If
        Check９００未満算定.Checked = Miman900Chk
        ' FindStringExact returns -1 when no item matches the saved wind-pressure text, and a
        ' SelectedIndex of -1 leaves the list with nothing selected.
        List風圧.SelectedIndex = List風圧.FindStringExact(HuatuRyoku)

        ' In these box names, the first digit is the row plus one and the last digit is the
        ' column. Text302 therefore shows KakuSunpo(2, 2).
        Text100.Text = KakuSunpo(0, 0)
        Text200.Text = KakuSunpo(1, 0)
        Text300.Text = KakuSunpo(2, 0)
        Text101.Text = KakuSunpo(0, 1)
        Text201.Text = KakuSunpo(1, 1)
        Text301.Text = KakuSunpo(2, 1)
        Text102.Text = KakuSunpo(0, 2)
        Text202.Text = KakuSunpo(1, 2)
        Text302.Text = KakuSunpo(2, 2)
        Text103.Text = KakuSunpo(0, 3)
        Text203.Text = KakuSunpo(1, 3)
        Text303.Text = KakuSunpo(2, 3)
        Text筋かい面Ｘ１.Text = MitukeMensekiX(1)
        Text筋かい面Ｘ２.Text = MitukeMensekiX(2)
        Text筋かい面Ｘ３.Text = MitukeMensekiX(3)
        Text筋かい面Ｙ１.Text = MitukeMensekiY(1)
        Text筋かい面Ｙ２.Text = MitukeMensekiY(2)
        Text筋かい面Ｙ３.Text = MitukeMensekiY(3)

        Text階高平家.Text = KaiTakasa(0)
        Text階高１階.Text = KaiTakasa(1)
        Text階高２階.Text = KaiTakasa(2)
        Text横架平家.Text = UtinoriTakasa(0)
        Text横架１階.Text = UtinoriTakasa(1)
        Text横架２階.Text = UtinoriTakasa(2)
        Text天井平家.Text = JUNTAITakasa(0)
        Text天井１階.Text = JUNTAITakasa(1)
        Text天井２階.Text = JUNTAITakasa(2)
        Text掃出高.Text = JUNTAITakasa(3)
        Text腰窓大.Text = JUNTAITakasa(4)
        Text腰窓中.Text = JUNTAITakasa(5)
        Text小窓高.Text = JUNTAITakasa(6)
        Text準１材質.Text = MenZaiSeino(0, 0)
        ' Each ratio is shown with one decimal: a stored "2.5" shows as "2.5", and "3" shows as
        ' "3.0".
        Text準１倍率.Text = Format(Val(MenZaiSeino(0, 1)), "0.0")
        Label準２材質.Text = MenZaiSeino(1, 0)
        Text準２倍率.Text = Format(Val(MenZaiSeino(1, 1)), "0.0")
        Text準３材質.Text = MenZaiSeino(2, 0)
        Text準３倍率.Text = Format(Val(MenZaiSeino(2, 1)), "0.0")
        Text準４材質.Text = MenZaiSeino(3, 0)
        Text準４倍率.Text = Format(Val(MenZaiSeino(3, 1)), "0.0")
        Text準５材質.Text = MenZaiSeino(4, 0)
        Text準５倍率.Text = Format(Val(MenZaiSeino(4, 1)), "0.0")
        ' MenZaiSeino(5, 0) is the pair code, 13 to 25, as 概要設定１ builds it.
        If Strings.Left(MenZaiSeino(5, 0), 1) = "1" Then
            Radio準６１.Checked = True
        ElseIf Strings.Left(MenZaiSeino(5, 0), 1) = "2" Then
            Radio準６２.Checked = True
        End If
        If Strings.Right(MenZaiSeino(5, 0), 1) = "3" Then
            Radio準６３.Checked = True
        ElseIf Strings.Right(MenZaiSeino(5, 0), 1) = "4" Then
            Radio準６４.Checked = True
        ElseIf Strings.Right(MenZaiSeino(5, 0), 1) = "5" Then
            Radio準６５.Checked = True
        End If
        Text耐風屋根勾配.Text = YaneKobai

        '■ＤＡＴＡＢ（ＤＸＦ）
        DxfDataXcount = DataB(0)
        DxfWidthX(0) = DataB(1)
        DxfWidthX(1) = DataB(2)
        DxfHeightX(0) = DataB(3)
        DxfHeightX(1) = DataB(4)
        DxfDataYcount = DataB(10)
        DxfWidthY(0) = DataB(11)
        DxfWidthY(1) = DataB(12)
        DxfHeightY(0) = DataB(13)
        DxfHeightY(1) = DataB(14)
        For io = 1 To 1000
            For IIU = 0 To 9
                ' Row io uses slots io * 10 to io * 10 + 9 above each base. X row 1 reads 110 to
                ' 119 and row 1000 reads 10100 to 10109; Y row 1 reads 10210 to 10219 and row 1000
                ' reads 20200 to 20209.
                DxfDataX(io, IIU) = DataB(100 + io * 10 + IIU)
                DxfDataY(io, IIU) = DataB(10200 + io * 10 + IIU)
            Next
        Next

        '■ＤＡＴＡＢの面積と訂正記号
        For io = 0 To 100
            ' Rows run from 0 to 100, which is 101 rows. MensekiData fills 20300 to 21309, and
            ' KabetyoData fills 21400 to 22409, just below the three counts that follow.
            For IIU = 0 To 9
                MensekiData(io, IIU) = DataB(20300 + io * 10 + IIU)
                KabetyoData(io, IIU) = DataB(21400 + io * 10 + IIU)
            Next
        Next
        MensekiCount = DataB(22415)
        KobetuMensekiCount = DataB(22416)
        KabetyoCount = DataB(22417)

        '■建物重量（ボタン、チェック、入力値の順：ボタンの処理が入力値を書き換えるため）
        If DataB(22420) = 1 Then Me.Radio屋根仕上11.Checked = True
        If DataB(22420) = 2 Then Me.Radio屋根仕上12.Checked = True
        If DataB(22420) = 3 Then Me.Radio屋根仕上13.Checked = True
        If DataB(22420) = 4 Then Me.Radio屋根仕上14.Checked = True
        If DataB(22420) = 5 Then Me.Radio屋根仕上10.Checked = True
        If DataB(22421) = 1 Then Me.Radio屋根仕上21.Checked = True
        If DataB(22421) = 2 Then Me.Radio屋根仕上22.Checked = True
        If DataB(22421) = 3 Then Me.Radio屋根仕上23.Checked = True
        If DataB(22421) = 4 Then Me.Radio屋根仕上24.Checked = True
        If DataB(22421) = 5 Then Me.Radio屋根仕上20.Checked = True
        If DataB(22422) = 1 Then Me.Radio屋根勾配11.Checked = True
        If DataB(22422) = 2 Then Me.Radio屋根勾配12.Checked = True
        If DataB(22422) = 3 Then Me.Radio屋根勾配13.Checked = True
        If DataB(22422) = 4 Then Me.Radio屋根勾配14.Checked = True
        If DataB(22422) = 5 Then Me.Radio屋根勾配10.Checked = True
        If DataB(22423) = 1 Then Me.Radio屋根勾配21.Checked = True
        If DataB(22423) = 2 Then Me.Radio屋根勾配22.Checked = True
        If DataB(22423) = 3 Then Me.Radio屋根勾配23.Checked = True
        If DataB(22423) = 4 Then Me.Radio屋根勾配24.Checked = True
        If DataB(22423) = 5 Then Me.Radio屋根勾配20.Checked = True
        ' For eaves, the mapping is shifted by one: code 1 selects suffix 0 and code 5 selects
        ' suffix 4.
        If DataB(22424) = 1 Then Me.Radio軒の出10.Checked = True
        If DataB(22424) = 2 Then Me.Radio軒の出11.Checked = True
        If DataB(22424) = 3 Then Me.Radio軒の出12.Checked = True
        If DataB(22424) = 4 Then Me.Radio軒の出13.Checked = True
        If DataB(22424) = 5 Then Me.Radio軒の出14.Checked = True
        If DataB(22425) = 1 Then Me.Radio軒の出20.Checked = True
        If DataB(22425) = 2 Then Me.Radio軒の出21.Checked = True
        If DataB(22425) = 3 Then Me.Radio軒の出22.Checked = True
        If DataB(22425) = 4 Then Me.Radio軒の出23.Checked = True
        If DataB(22425) = 5 Then Me.Radio軒の出24.Checked = True
        ' The wall and floor groups have fewer buttons. For outer walls, code 4 selects suffix 0;
        ' for inner walls and floors, code 3 selects suffix 0.
        If DataB(22426) = 1 Then Me.Radio外壁仕上11.Checked = True
        If DataB(22426) = 2 Then Me.Radio外壁仕上12.Checked = True
        If DataB(22426) = 3 Then Me.Radio外壁仕上13.Checked = True
        If DataB(22426) = 4 Then Me.Radio外壁仕上10.Checked = True
        If DataB(22427) = 1 Then Me.Radio外壁仕上21.Checked = True
        If DataB(22427) = 2 Then Me.Radio外壁仕上22.Checked = True
        If DataB(22427) = 3 Then Me.Radio外壁仕上23.Checked = True
        If DataB(22427) = 4 Then Me.Radio外壁仕上20.Checked = True
        If DataB(22428) = 1 Then Me.Radio内壁仕上11.Checked = True
        If DataB(22428) = 2 Then Me.Radio内壁仕上12.Checked = True
        If DataB(22428) = 3 Then Me.Radio内壁仕上10.Checked = True
        If DataB(22429) = 1 Then Me.Radio内壁仕上21.Checked = True
        If DataB(22429) = 2 Then Me.Radio内壁仕上22.Checked = True
        If DataB(22429) = 3 Then Me.Radio内壁仕上20.Checked = True
        If DataB(22430) = 1 Then Me.Radio床仕上11.Checked = True
        If DataB(22430) = 2 Then Me.Radio床仕上12.Checked = True
        If DataB(22430) = 3 Then Me.Radio床仕上10.Checked = True
        If DataB(22431) = 1 Then Me.Radio床仕上21.Checked = True
        If DataB(22431) = 2 Then Me.Radio床仕上22.Checked = True
        If DataB(22431) = 3 Then Me.Radio床仕上20.Checked = True
        If DataB(22432) = 1 Then Me.Radio屋根仕上31.Checked = True
        If DataB(22432) = 2 Then Me.Radio屋根仕上32.Checked = True
        If DataB(22432) = 3 Then Me.Radio屋根仕上33.Checked = True
        If DataB(22432) = 4 Then Me.Radio屋根仕上34.Checked = True
        If DataB(22432) = 5 Then Me.Radio屋根仕上30.Checked = True
        If DataB(22433) = 1 Then Me.Radio屋根勾配31.Checked = True
        If DataB(22433) = 2 Then Me.Radio屋根勾配32.Checked = True
        If DataB(22433) = 3 Then Me.Radio屋根勾配33.Checked = True
        If DataB(22433) = 4 Then Me.Radio屋根勾配34.Checked = True
        If DataB(22433) = 5 Then Me.Radio屋根勾配30.Checked = True
        If DataB(22434) = 1 Then Me.Radio軒の出30.Checked = True
        If DataB(22434) = 2 Then Me.Radio軒の出31.Checked = True
        If DataB(22434) = 3 Then Me.Radio軒の出32.Checked = True
        If DataB(22434) = 4 Then Me.Radio軒の出33.Checked = True
        If DataB(22434) = 5 Then Me.Radio軒の出34.Checked = True
        If DataB(22435) = 1 Then Me.Radio外壁仕上31.Checked = True
        If DataB(22435) = 2 Then Me.Radio外壁仕上32.Checked = True
        If DataB(22435) = 3 Then Me.Radio外壁仕上33.Checked = True
        If DataB(22435) = 4 Then Me.Radio外壁仕上30.Checked = True
        If DataB(22436) = 1 Then Me.Radio内壁仕上31.Checked = True
        If DataB(22436) = 2 Then Me.Radio内壁仕上32.Checked = True
        If DataB(22436) = 3 Then Me.Radio内壁仕上30.Checked = True
        If DataB(22437) = 1 Then Me.Radio床仕上31.Checked = True
        If DataB(22437) = 2 Then Me.Radio床仕上32.Checked = True
        If DataB(22437) = 3 Then Me.Radio床仕上30.Checked = True
        ' Each check box takes the stored value through VB's implicit Boolean conversion, so any
        ' non-zero number checks it.
        Me.Check外壁開口面積率1.Checked = DataB(22580)
        Me.Check外壁開口面積率2.Checked = DataB(22581)
        Me.Check外壁開口面積率3.Checked = DataB(22582)
        Me.Check内壁開口面積率1.Checked = DataB(22583)
        Me.Check内壁開口面積率2.Checked = DataB(22584)
        Me.Check内壁開口面積率3.Checked = DataB(22585)
        Me.Check布基礎概算.Checked = DataB(22642)
        ' Tier 1 fills from 22440 to 22485, and tier 2 uses the same layout 50 slots higher, from
        ' 22490 to 22535. Tier 3 starts at 22540 but has no バル fields, and its 太陽Ｐ values sit at
        ' 22586 to 22588 because 22580 to 22585 hold the opening-ratio check boxes.
        Me.Text屋根仕上重量11.Text = DataB(22440)
        Me.Text屋根仕上重量12.Text = DataB(22441)
        Me.Text屋根仕上重量13.Text = DataB(22442)
        Me.Text屋根勾配係数1.Text = DataB(22443)
        Me.Text軒の出係数1.Text = DataB(22444)
        Me.Text屋根単位重量1.Text = DataB(22445)
        Me.Text屋根面積1.Text = DataB(22446)
        Me.Text屋根重量1.Text = DataB(22447)
        Me.Text屋根採用重量1.Text = DataB(22448)
        Me.Text小屋裏荷重1.Text = DataB(22449)
        Me.Text小屋裏積載1.Text = DataB(22450)
        Me.Text小屋裏面積1.Text = DataB(22451)
        Me.Text小屋裏重量1.Text = DataB(22452)
        Me.Text外壁仕上重量11.Text = DataB(22453)
        Me.Text外壁仕上重量12.Text = DataB(22454)
        Me.Text外壁仕上重量13.Text = DataB(22455)
        Me.Text外壁長1.Text = DataB(22456)
        Me.Text外壁開口率1.Text = DataB(22457)
        Me.Text外壁面積1.Text = DataB(22458)
        Me.Text外壁重量1.Text = DataB(22459)
        Me.Text外壁採用重量1.Text = DataB(22460)
        Me.Text内壁仕上重量11.Text = DataB(22461)
        Me.Text内壁仕上重量12.Text = DataB(22462)
        Me.Text内壁仕上重量13.Text = DataB(22463)
        Me.Text内壁長1.Text = DataB(22464)
        Me.Text内壁開口率1.Text = DataB(22465)
        Me.Text内壁面積1.Text = DataB(22466)
        Me.Text内壁重量1.Text = DataB(22467)
        Me.Text内壁採用重量1.Text = DataB(22468)
        Me.Text床仕上重量11.Text = DataB(22469)
        Me.Text床仕上重量12.Text = DataB(22470)
        Me.Text床仕上重量13.Text = DataB(22471)
        Me.Text床面積1.Text = DataB(22472)
        Me.Text床積載荷重1.Text = DataB(22473)
        Me.Text床重量1.Text = DataB(22474)
        Me.Text床採用重量1.Text = DataB(22475)
        Me.Textバル荷重1.Text = DataB(22476)
        Me.Textバル積載1.Text = DataB(22477)
        Me.Textバル面積1.Text = DataB(22478)
        Me.Textバル重量1.Text = DataB(22479)
        Me.Textバル採用重量1.Text = DataB(22480)
        Me.Text外壁開口面積1.Text = DataB(22481)
        Me.Text内壁開口面積1.Text = DataB(22482)
        Me.Text太陽Ｐ荷重1.Text = DataB(22483)
        Me.Text太陽Ｐ面積1.Text = DataB(22484)
        Me.Text太陽Ｐ重量1.Text = DataB(22485)
        Me.Text屋根仕上重量21.Text = DataB(22490)
        Me.Text屋根仕上重量22.Text = DataB(22491)
        Me.Text屋根仕上重量23.Text = DataB(22492)
        Me.Text屋根勾配係数2.Text = DataB(22493)
        Me.Text軒の出係数2.Text = DataB(22494)
        Me.Text屋根単位重量2.Text = DataB(22495)
        Me.Text屋根面積2.Text = DataB(22496)
        Me.Text屋根重量2.Text = DataB(22497)
        Me.Text屋根採用重量2.Text = DataB(22498)
        Me.Text小屋裏荷重2.Text = DataB(22499)
        Me.Text小屋裏積載2.Text = DataB(22500)
        Me.Text小屋裏面積2.Text = DataB(22501)
        Me.Text小屋裏重量2.Text = DataB(22502)
        Me.Text外壁仕上重量21.Text = DataB(22503)
        Me.Text外壁仕上重量22.Text = DataB(22504)
        Me.Text外壁仕上重量23.Text = DataB(22505)
        Me.Text外壁長2.Text = DataB(22506)
        Me.Text外壁開口率2.Text = DataB(22507)
        Me.Text外壁面積2.Text = DataB(22508)
        Me.Text外壁重量2.Text = DataB(22509)
        Me.Text外壁採用重量2.Text = DataB(22510)
        Me.Text内壁仕上重量21.Text = DataB(22511)
        Me.Text内壁仕上重量22.Text = DataB(22512)
        Me.Text内壁仕上重量23.Text = DataB(22513)
        Me.Text内壁長2.Text = DataB(22514)
        Me.Text内壁開口率2.Text = DataB(22515)
        Me.Text内壁面積2.Text = DataB(22516)
        Me.Text内壁重量2.Text = DataB(22517)
        Me.Text内壁採用重量2.Text = DataB(22518)
        Me.Text床仕上重量21.Text = DataB(22519)
        Me.Text床仕上重量22.Text = DataB(22520)
        Me.Text床仕上重量23.Text = DataB(22521)
        Me.Text床面積2.Text = DataB(22522)
        Me.Text床積載荷重2.Text = DataB(22523)
        Me.Text床重量2.Text = DataB(22524)
        Me.Text床採用重量2.Text = DataB(22525)
        Me.Textバル荷重2.Text = DataB(22526)
        Me.Textバル積載2.Text = DataB(22527)
        Me.Textバル面積2.Text = DataB(22528)
        Me.Textバル重量2.Text = DataB(22529)
        Me.Textバル採用重量2.Text = DataB(22530)
        Me.Text外壁開口面積2.Text = DataB(22531)
        Me.Text内壁開口面積2.Text = DataB(22532)
        Me.Text太陽Ｐ荷重2.Text = DataB(22533)
        Me.Text太陽Ｐ面積2.Text = DataB(22534)
        Me.Text太陽Ｐ重量2.Text = DataB(22535)
        Me.Text屋根仕上重量31.Text = DataB(22540)
        Me.Text屋根仕上重量32.Text = DataB(22541)
        Me.Text屋根仕上重量33.Text = DataB(22542)
        Me.Text屋根勾配係数3.Text = DataB(22543)
        Me.Text軒の出係数3.Text = DataB(22544)
        Me.Text屋根単位重量3.Text = DataB(22545)
        Me.Text屋根面積3.Text = DataB(22546)
        Me.Text屋根重量3.Text = DataB(22547)
        Me.Text屋根採用重量3.Text = DataB(22548)
        Me.Text小屋裏荷重3.Text = DataB(22549)
        Me.Text小屋裏積載3.Text = DataB(22550)
        Me.Text小屋裏面積3.Text = DataB(22551)
        Me.Text小屋裏重量3.Text = DataB(22552)
        Me.Text外壁仕上重量31.Text = DataB(22553)
        Me.Text外壁仕上重量32.Text = DataB(22554)
        Me.Text外壁仕上重量33.Text = DataB(22555)
        Me.Text外壁長3.Text = DataB(22556)
        Me.Text外壁開口率3.Text = DataB(22557)
        Me.Text外壁面積3.Text = DataB(22558)
        Me.Text外壁重量3.Text = DataB(22559)
        Me.Text外壁採用重量3.Text = DataB(22560)
        Me.Text内壁仕上重量31.Text = DataB(22561)
        Me.Text内壁仕上重量32.Text = DataB(22562)
        Me.Text内壁仕上重量33.Text = DataB(22563)
        Me.Text内壁長3.Text = DataB(22564)
        Me.Text内壁開口率3.Text = DataB(22565)
        Me.Text内壁面積3.Text = DataB(22566)
        Me.Text内壁重量3.Text = DataB(22567)
        Me.Text内壁採用重量3.Text = DataB(22568)
        Me.Text床仕上重量31.Text = DataB(22569)
        Me.Text床仕上重量32.Text = DataB(22570)
        Me.Text床仕上重量33.Text = DataB(22571)
        Me.Text床面積3.Text = DataB(22572)
        Me.Text床積載荷重3.Text = DataB(22573)
        Me.Text床重量3.Text = DataB(22574)
        Me.Text床採用重量3.Text = DataB(22575)
        Me.Text外壁開口面積3.Text = DataB(22576)
        Me.Text内壁開口面積3.Text = DataB(22577)
        Me.Text太陽Ｐ荷重3.Text = DataB(22586)
        Me.Text太陽Ｐ面積3.Text = DataB(22587)
        Me.Text太陽Ｐ重量3.Text = DataB(22588)
        ' The foundation blocks follow in order: slab in 22590 to 22603, bearing weights in 22610
        ' to 22619, and strip footing in 22620 to 22641. 22642 is the strip-footing check box
        ' already set above.
        Me.Textベタ基礎外立厚.Text = DataB(22590)
        Me.Textベタ基礎外立高.Text = DataB(22591)
        Me.Textベタ基礎外立長.Text = DataB(22592)
        Me.Textベタ基礎外立重.Text = DataB(22593)
        Me.Textベタ基礎内立厚.Text = DataB(22594)
        Me.Textベタ基礎内立高.Text = DataB(22595)
        Me.Textベタ基礎内立長.Text = DataB(22596)
        Me.Textベタ基礎内立重.Text = DataB(22597)
        Me.Textベタ基礎厚.Text = DataB(22598)
        Me.Textベタ基礎面.Text = DataB(22599)
        Me.Textベタ基礎重.Text = DataB(22600)
        Me.Textベタ基礎コン重.Text = DataB(22601)
        Me.Textベタ基礎採用重量.Text = DataB(22602)
        Me.Textベタ基礎合計重量.Text = DataB(22603)
        Me.Text地耐力重量0.Text = DataB(22610)
        Me.Text地耐力重量1.Text = DataB(22611)
        Me.Text地耐力重量2.Text = DataB(22612)
        Me.Text地耐力重量3.Text = DataB(22613)
        Me.Text地耐力床面1.Text = DataB(22614)
        Me.Text地耐力床面2.Text = DataB(22615)
        Me.Text地耐力床面3.Text = DataB(22616)
        Me.Text地耐力平家.Text = DataB(22617)
        Me.Text地耐力その他.Text = DataB(22618)
        Me.Text地耐力重量計.Text = DataB(22619)
        Me.Text布基礎立壁厚.Text = DataB(22620)
        Me.Text布基礎立壁高1.Text = DataB(22621)
        Me.Text布基礎立壁高2.Text = DataB(22622)
        Me.Text布基礎ベース巾.Text = DataB(22623)
        Me.Text布基礎コン重.Text = DataB(22624)
        Me.Text布基礎土コン重.Text = DataB(22625)
        Me.Text布基礎単位重.Text = DataB(22626)
        Me.Text布基礎平家長.Text = DataB(22627)
        Me.Text布基礎２階長.Text = DataB(22628)
        Me.Text布基礎無し長.Text = DataB(22629)
        Me.Text布基礎平家重.Text = DataB(22630)
        Me.Text布基礎２階重.Text = DataB(22631)
        Me.Text布基礎無し重.Text = DataB(22632)
        Me.Text布基礎合計重.Text = DataB(22633)
        Me.Text布地耐力平家均.Text = DataB(22634)
        Me.Text布地耐力平家重.Text = DataB(22635)
        Me.Text布地耐力平家長.Text = DataB(22636)
        Me.Text布必要地耐力平家.Text = DataB(22637)
        Me.Text布地耐力その他均.Text = DataB(22638)
        Me.Text布地耐力その他重.Text = DataB(22639)
        Me.Text布地耐力その他長.Text = DataB(22640)
        Me.Text布必要地耐力その他.Text = DataB(22641)
        Me.Text地耐力階高１階.Text = DataB(22643)
        Me.Text地耐力階高２階.Text = DataB(22644)
        Me.Text地耐力階高３階.Text = DataB(22645)
        Me.Text屋根積載1.Text = DataB(22646)
        Me.Text屋根積載2.Text = DataB(22647)
        Me.Text屋根積載3.Text = DataB(22648)
        ' Light and heavy roof values each take three of four slots: 22651, 22652 and 22654, then
        ' 22655, 22656 and 22658.
        Me.Text太陽Ｐ重量.Text = DataB(22650)
        Me.Text屋根重量軽.Text = DataB(22651)
        Me.Text外壁重量軽.Text = DataB(22652)
        Me.Text面積採用軽.Text = DataB(22654)
        Me.Text屋根重量重.Text = DataB(22655)
        Me.Text外壁重量重.Text = DataB(22656)
        Me.Text面積採用重.Text = DataB(22658)

        ' The count is in slot 34000 and rows start at 34010, so the count never overlaps row
        ' data. Row 20 reads 34200 to 34209.
        NanameSinCount = DataB(34000)
        For io = 1 To 20
            For IIU = 0 To 9
                NanameSinData(io, IIU) = DataB(34000 + io * 10 + IIU)
            Next
        Next
        For io = 0 To 19
            For IIU = 0 To 9
                ' Columns 0 to 9 fill from 34500 to 34699. Columns 10 to 19 use base 34700 with
                ' the column number added, so row 0, column 10 reads 34710, and row 19, column 19
                ' reads 34909.
                KabeYoso(io, IIU) = DataB(34500 + io * 10 + IIU)
            Next
            For IIU = 10 To 19
                KabeYoso(io, IIU) = DataB(34700 + io * 10 + IIU)
            Next
        Next

        ''★壁量計算-1
        JisinTiikiKeisu = DataB(35000)
        TaisinSeinoBaratuki = DataB(35001)
        Koya3kaiChk = DataB(35005)
        SaisinSekisetu = DataB(35006)
        NiigataHekiryoChk = DataB(35007)
        SeinoTaisinBaratukiChk = DataB(35008)
        JibanSyubetuKeisuChk = DataB(35010)
        ' The check box is ticked only when the flag equals 1.
        Check性能耐震地盤種別.Checked = (JibanSyubetuKeisuChk = 1)
        Seino_YaneSyurui = DataB(35011)
        Check枠組壁工法.Checked = (DataB(35013) = 1)
        Check小屋裏利用.Checked = Koya3kaiChk
        ' Both factors are shown with two decimals; for example, 0.9 appears as "0.90".
        Text地震地域係数.Text = Format(JisinTiikiKeisu, "0.00")
        Textばらつき.Text = Format(TaisinSeinoBaratuki, "0.00")

        XJikumei = DataB(35100)
        YJikumei = DataB(35101)
        SinGenten = DataB(35102)
        任意軸名ToolStripMenuItem.Checked = DataB(35103)
        環境設定内容ToolStripMenuItem.Checked = Not 任意軸名ToolStripMenuItem.Checked
        デフォルトToolStripMenuItem.Checked = False
        L1HasiraCHK = DataB(35110)
        TutiKABEBairituChk = DataB(35111)

        YukaBairituChk = DataB(35120)
        '■床倍率
        For io = 0 To 4
            ' Each of the five floor specs is a name and ratio pair. Pair io reads 35121 + io * 2
            ' and 35122 + io * 2, so pair 4 reads 35129 and 35130.
            TokuYukaSiyo(io, 0) = DataB(35121 + io * 2)
            TokuYukaSiyo(io, 1) = DataB(35122 + io * 2)
        Next
        Text床倍率仕様1.Text = TokuYukaSiyo(0, 0)
        Text床倍率仕様2.Text = TokuYukaSiyo(1, 0)
        Text床倍率仕様3.Text = TokuYukaSiyo(2, 0)
        Text床倍率仕様4.Text = TokuYukaSiyo(3, 0)
        Text床倍率仕様5.Text = TokuYukaSiyo(4, 0)
        ' A ratio is shown with two decimals only when Val gives more than 0, so a stored "1.2"
        ' shows as "1.20", while 0 or text shows an empty box.
        Text床倍率1.Text = IIf(Val(TokuYukaSiyo(0, 1)) > 0, Format(Val(TokuYukaSiyo(0, 1)), "0.00"), "")
        Text床倍率2.Text = IIf(Val(TokuYukaSiyo(1, 1)) > 0, Format(Val(TokuYukaSiyo(1, 1)), "0.00"), "")
        Text床倍率3.Text = IIf(Val(TokuYukaSiyo(2, 1)) > 0, Format(Val(TokuYukaSiyo(2, 1)), "0.00"), "")
        Text床倍率4.Text = IIf(Val(TokuYukaSiyo(3, 1)) > 0, Format(Val(TokuYukaSiyo(3, 1)), "0.00"), "")
        Text床倍率5.Text = IIf(Val(TokuYukaSiyo(4, 1)) > 0, Format(Val(TokuYukaSiyo(4, 1)), "0.00"), "")

        '■ダンパー
        DanperName = DataB(35500)
        DanperBairitu = DataB(35501)
        DanperUMUchk = DataB(35502)
        DanperBairitu1 = DataB(35503)
        Check制震使用.Checked = DanperUMUchk
        ' The damper boxes are written only when the damper is in use; otherwise they keep the
        ' text they already had.
        If DanperUMUchk = True Then
            Text制震金具名.Text = DanperName
            Text制震壁量１.Text = Format(Val(DanperBairitu), "0.0")
            Text制震壁量２.Text = Format(Val(DanperBairitu1), "0.0")
        End If

        '■杭耐震チェック
        buf = Split(DataB(35510), ";")
        ' Slot 35510 must split into at least four fields, which fill YaneYukaJuryo(4) to (7).
        For io = 4 To 7
            YaneYukaJuryo(io) = Val(buf(io - 4))
        Next
        YaneYukaJuryoChk = DataB(35511)

        TyokuKaberituMensekiChk = DataB(35519)
        For io = 0 To 3
            For IIU = 0 To 3
                ' The slot is 35520 + io * 10 + IIU, so the 4 by 4 table covers 35520 to 35553.
                MaxKaberituMenseki(io, IIU) = DataB(35520 + io * 10 + IIU)
            Next
        Next
        TyokuYukaMensekiChk = DataB(35590)
        CheckＤＦ床面積.Checked = (DataB(35591) = 1)
        YukamensekiKoryoChk = DataB(35592)
        For io = 1 To 3
            ' Each floor has a block of ten slots holding nine areas. Floor 1 reads 35600 to
            ' 35608, floor 2 reads 35610 to 35618, and floor 3 reads 35620 to 35628.
            TyokuYukaMenseki(io) = DataB(35600 + ((io - 1) * 10))
            TyokuBalMenseki(io) = DataB(35601 + ((io - 1) * 10))
            TyokuKoyaMenseki(io) = DataB(35602 + ((io - 1) * 10))
            TyokuOHMenseki(io) = DataB(35603 + ((io - 1) * 10))
            TyokuPochMenseki(io) = DataB(35604 + ((io - 1) * 10))
            TyokuHukiMenseki(io) = DataB(35605 + ((io - 1) * 10))
            TyokuKoryoMenseki(io) = DataB(35606 + ((io - 1) * 10))
            TyokuSinseiMenseki(io) = DataB(35607 + ((io - 1) * 10))
            TyokuKoryoHoseiMenseki(io) = DataB(35608 + ((io - 1) * 10))
        Next
        For io = 0 To 4
            For IIU = 0 To 4
                ' The 5 by 5 table is read from 35700 to 35744 with a stride of ten.
                KyokaiData(io, IIU) = DataB(35700 + io * 10 + IIU)
            Next
        Next

        '■性能表示（ボタンの名前が値を持つ）
        Radio耐震等級１.Checked = (TaiSinTokyu = 1)
        Radio耐震等級２.Checked = (TaiSinTokyu = 2)
        Radio耐震等級３.Checked = (TaiSinTokyu = 3)
        Radio耐風等級１.Checked = (TaiHuTokyu = 1)
        Radio耐風等級２.Checked = (TaiHuTokyu = 2)
        For Each rb As RadioButton In New RadioButton() {Radio地域係数07, Radio地域係数08, Radio地域係数09, Radio地域係数10, Radio地域係数12, Radio積雪10, Radio積雪15, Radio積雪20, Radio耐風基準30, Radio耐風基準32, Radio耐風基準34, Radio耐風基準36, Radio耐風基準38, Radio耐風基準40, Radio耐風基準42, Radio耐風基準44, Radio耐風基準46}
            ' Each name is built from the value. TiikiKeisu 0.8 gives "08", so Radio地域係数08 is
            ' checked; SekisetuHukasa 1.5 gives Radio積雪15; and KijunHusoku 34 gives Radio耐風基準34. A
            ' value with no matching button checks nothing in that group.
            If rb.Name = "Radio地域係数" & Format(TiikiKeisu * 10, "00") Or rb.Name = "Radio積雪" & Format(SekisetuHukasa * 10, "00") Or rb.Name = "Radio耐風基準" & KijunHusoku Then rb.Checked = True
        Next
        ' Only a value of 2 selects the heavy-snow button, and any other value selects the general
        ' one.
        If TasetuTiku = 2 Then
            Radio積雪多雪.Checked = True
        Else
            Radio積雪一般.Checked = True
        End If
        ' This sets only the light-roof button; when the value is not 0, the button is unchecked
        ' without another button being checked.
        Radio性能軽い屋根.Checked = (Seino_YaneSyurui = 0)
        ' The buttons' handlers set the working copies that 概要設定１ reads back; they are set here
        ' as read, for handlers that return early while their group is disabled.
        WYaneSyurui = Val(YaneSyurui)
        WKaidate = Val(Kaidate)
        WJibanSyurui = JibanSyurui
        WJibanBairitu = JibanBairitu
        WJisinTiikiKeisu = JisinTiikiKeisu
        WTaisinSeinoBaratuki = TaisinSeinoBaratuki
        WTaiSinTokyu = TaiSinTokyu
        WTiikiKeisu = TiikiKeisu
        WTasetuTiku = TasetuTiku
        WSekisetuHukasa = SekisetuHukasa
        Seino_WYaneSyurui = Seino_YaneSyurui
        WTaiHuTokyu = TaiHuTokyu
        WKijunHusoku = KijunHusoku
        WJibanSyubetuKeisuChk = JibanSyubetuKeisuChk

        TabControl1.Visible = True
        TabControl1.SelectedTab = TabControl1.TabPages.Item(0)
        ToolStrip概要.Checked = True

        ' The toolbar images are reset to their normal set, so no floor or result button still
        ' shows as selected from before the load.
        ToolStrip概要.Image = My.Resources.Settei2
        ToolStrip１階.Image = My.Resources.K1f1
        ToolStrip２階.Image = My.Resources.K2f1
        ToolStrip３階.Image = My.Resources.K3f1
        ToolStrip計算結果.Image = My.Resources.keisan01
        ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
        ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
        ToolStrip斜め軸組.Image = My.Resources.Njiku1

        ' The storey count controls which floor buttons are enabled: 0 enables only floor 1, 1
        ' enables floors 1 and 2, and 2 enables all three. Any other value leaves them as they
        ' were.
        Select Case WKaidate
            Case 0
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = False
                ToolStrip３階.Enabled = False
            Case 1
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = True
                ToolStrip３階.Enabled = False
            Case 2
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = True
                ToolStrip３階.Enabled = True
        End Select

        Cursor.Current = Cursors.Default

        ' HozonCHK is cleared to mark the freshly loaded file as saved, and the six similarly
        ' named fields receive the same value.
        HozonCHK = False
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK

        ' Both settings flags start cleared for the newly loaded project.
        GaiyoSetteiCHK = False
        JUNKabeSetteiCHK = False

        ' The floor weights are taken from the pair the roof type and YaneYukaJuryoChk select. For
        ' example, with YaneSyurui 1 and the check off, YukaJuryo(1) = YaneYukaJuryo(2) and
        ' YukaJuryo(0) = YaneYukaJuryo(3).
        If YaneSyurui = 0 Then
            If YaneYukaJuryoChk = True Then
                YukaJuryo(1) = YaneYukaJuryo(4)
                YukaJuryo(0) = YaneYukaJuryo(5)
            Else
                YukaJuryo(1) = YaneYukaJuryo(1) '床仕上
                YukaJuryo(0) = YaneYukaJuryo(3) '根太、断熱
            End If
        Else
            If YaneYukaJuryoChk = True Then
                YukaJuryo(1) = YaneYukaJuryo(6)
                YukaJuryo(0) = YaneYukaJuryo(7)
            Else
                YukaJuryo(1) = YaneYukaJuryo(2) '屋根葺き
                YukaJuryo(0) = YaneYukaJuryo(3) '根太、断熱、天井
            End If
        End If

        ' Saisyo1Chk is cleared only after every control has been set, so edits made from now on
        ' run their handlers normally.
        Saisyo1Chk = False

        '工事・設計者の内容を渡す
        ＤＡＴＡ渡し()
        Panel設計概要.Visible = True
        Exit Sub

FileReadError:
        ' The handler runs after the data may already be partly copied; FileNew then replaces
        ' every loaded value with a new project.
        FileClose(fileNO)
        Cursor.Current = Cursors.Default
        ' When SaisyoYomiChk is True the message is not shown, but the reset to a new project
        ' still happens.
        If SaisyoYomiChk = False Then
            MessageBox.Show("読み込みできません。" + vbCr + "内容が壊れている可能性があります。" + vbCr + vbCr, _
                            "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        End If
        ' GamenHyojiChk is True only while FileNew runs here, and it is set back to False straight
        ' after.
        GamenHyojiChk = True
        FileNew()
        GamenHyojiChk = False
        Panel設計概要.Visible = True
    End Sub

End Class
