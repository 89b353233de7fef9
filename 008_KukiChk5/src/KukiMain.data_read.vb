' Loads a saved project file into the main form and wires up the toolbar's print, new and open
' buttons. Opening a file runs the open handler's dialog, then FileSinki, then data_read.
' data_read pulls the whole file into one Object array and hands fixed slots out to Komoku, Gohan,
' the ventilation fields and the check boxes, then sets radio buttons, labels and enabled states
' from those values. After loading, the handler splits the chosen path into DATADRIVE (the folder)
' and FileName. 初期環境設定 fills default slots of KankyoSettei, and 環境設定読込 copies that array into the
' form position and the print-related fields.
Partial Public Class KukiMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the file named by OpenFileDialog1.FileName, so the caller must have set that name
    ''' first. A missing file ends the method with a warning before anything is loaded.
    ''' </summary>
    Private Sub data_read()
        Dim ix As Integer

        ' Bound 2100 gives 2101 slots filled by a single FileGet call, so each slot index used
        ' below must match the layout used when the file was written.
        Dim read_Renamed(2100) As Object '読込用
        Dim a_Renamed As String




        a_Renamed = ""

        '砂時計カーソル
        Cursor.Current = Cursors.WaitCursor '砂時計カーソル

        a_Renamed = OpenFileDialog1.FileName


        ' Dir returns "" when nothing matches. The cursor is restored here because the early Exit
        ' Sub skips the rest of the method.
        If Dir(a_Renamed) = "" Then

            Cursor.Current = Cursors.Default '砂時計カーソル
            MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' File number 1 is fixed. Finally closes it even if FileGet throws, and the exception then
        ' passes on to the caller with no controls changed.
        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read, OpenShare.Default, -1)
        Try
            FileGet(1, read_Renamed)
        Finally
            FileClose(1)
        End Try


        '工事情報読込
        Komoku(10) = read_Renamed(8)
        Komoku(11) = read_Renamed(9)
        For ix = 0 To 9

            Komoku(ix) = read_Renamed(ix + 10)
        Next ix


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

        '各項目の入力値を読込

        KimituJutaku = Val(read_Renamed(21))
        KimituJutakuKanki = Val(read_Renamed(22))
        KimituJutakuKankiTiiki = Val(read_Renamed(23))
        KimituJutakuKankiSukima1 = Val(read_Renamed(24))
        KimituJutakuKankiSukima2 = Val(read_Renamed(25))
        KimituJutakuGaiKanki = Val(read_Renamed(26))

        YukaMenseki = Val(read_Renamed(27))
        TenjoTakasa = Val(read_Renamed(28))
        TaniYukoKaiko = Val(read_Renamed(29))
        YukoKaiko = Val(read_Renamed(30))
        TaniHituyoKanki = Val(read_Renamed(31))
        HituyoKankiRyo = Val(read_Renamed(32))
        KikaiKankiHosiki = Val(read_Renamed(33))

        ' Slots 50–56 are copied without conversion into Gohan(0) through Gohan(6), one per
        ' wood-material group, in the order the radio blocks below test them.
        For ix = 0 To 6
            Gohan(ix) = read_Renamed(ix + 50)

        Next ix
        ' Stored values are assigned straight to Checked and converted to Boolean implicitly. The
        ' slots come in runs: 80–82, 90–96, 100–102, 110–112 and 120–122.
        Check内装材イ.Checked = read_Renamed(80)
        Check内装材ロ.Checked = read_Renamed(81)
        Check内装材ハ.Checked = read_Renamed(82)
        Checkパーティクル使用.Checked = read_Renamed(90)
        CheckＭＤＦ使用.Checked = read_Renamed(91)
        Check合板使用.Checked = read_Renamed(92)
        Check構造用パネル使用.Checked = read_Renamed(93)
        Checkフローリング使用.Checked = read_Renamed(94)
        Check集成材使用.Checked = read_Renamed(95)
        Check単板使用.Checked = read_Renamed(96)
        Check台所換気１.Checked = read_Renamed(100)
        Check台所換気２.Checked = read_Renamed(101)
        Check台所換気３.Checked = read_Renamed(102)
        Check浴室換気１.Checked = read_Renamed(110)
        Check浴室換気２.Checked = read_Renamed(111)
        Check浴室換気３.Checked = read_Renamed(112)
        Check便所換気１.Checked = read_Renamed(120)
        Check便所換気２.Checked = read_Renamed(121)
        Check便所換気３.Checked = read_Renamed(122)

        ' Codes 2, 3 and 4 select radio 1, 2 and 3 of each material group. For example, Gohan(2)=3
        ' checks Radio合板２. Any other code checks nothing and leaves the group as it already was.
        If Gohan(0) = 2 Then
            Radioパーティクル１.Checked = True
        End If
        If Gohan(0) = 3 Then
            Radioパーティクル２.Checked = True
        End If
        If Gohan(0) = 4 Then
            Radioパーティクル３.Checked = True
        End If

        If Gohan(1) = 2 Then
            RadioＭＤＦ１.Checked = True
        End If
        If Gohan(1) = 3 Then
            RadioＭＤＦ２.Checked = True
        End If
        If Gohan(1) = 4 Then
            RadioＭＤＦ３.Checked = True
        End If

        If Gohan(2) = 2 Then
            Radio合板１.Checked = True
        End If
        If Gohan(2) = 3 Then
            Radio合板２.Checked = True
        End If
        If Gohan(2) = 4 Then
            Radio合板３.Checked = True
        End If

        If Gohan(3) = 2 Then
            Radio構造用１.Checked = True
        End If
        If Gohan(3) = 3 Then
            Radio構造用２.Checked = True
        End If
        If Gohan(3) = 4 Then
            Radio構造用３.Checked = True
        End If

        If Gohan(4) = 2 Then
            Radioフローリング１.Checked = True
        End If
        If Gohan(4) = 3 Then
            Radioフローリング２.Checked = True
        End If
        If Gohan(4) = 4 Then
            Radioフローリング３.Checked = True
        End If

        If Gohan(5) = 2 Then
            Radio集成材１.Checked = True
        End If
        If Gohan(5) = 3 Then
            Radio集成材２.Checked = True
        End If
        If Gohan(5) = 4 Then
            Radio集成材３.Checked = True
        End If

        If Gohan(6) = 2 Then
            Radio単板１.Checked = True
        End If
        If Gohan(6) = 3 Then
            Radio単板２.Checked = True
        End If
        If Gohan(6) = 4 Then
            Radio単板３.Checked = True
        End If

        ' Same mapping for the ventilation codes: 0 and 1 (or 0, 1 and 2) pick a radio, and any
        ' other value changes none.
        If KimituJutaku = 0 Then
            Radio気密住宅以外.Checked = True
        End If
        If KimituJutaku = 1 Then
            Radio気密住宅.Checked = True
        End If
        If KimituJutakuGaiKanki = 0 Then
            Radio気密住以外自然.Checked = True
        End If
        If KimituJutakuGaiKanki = 1 Then
            Radio気密住以外その他.Checked = True
        End If
        If KimituJutakuKankiTiiki = 0 Then
            Radio気密住自然地域１.Checked = True
        End If
        If KimituJutakuKankiTiiki = 1 Then
            Radio気密住自然地域２.Checked = True
        End If
        If KimituJutakuKankiSukima1 = 0 Then
            Radio気密住自然隙間１.Checked = True
        End If


        If KimituJutakuKankiSukima1 = 1 Then
            Radio気密住自然隙間２.Checked = True
        End If
        If KimituJutakuKankiSukima2 = 0 Then
            Radio気密住機械排気隙間１.Checked = True
        End If
        If KimituJutakuKankiSukima2 = 1 Then
            Radio気密住機械排気隙間２.Checked = True
        End If


        If KimituJutakuKanki = 0 Then
            Radio気密住自然.Checked = True
        End If
        If KimituJutakuKanki = 1 Then
            Radio気密住機械.Checked = True
        End If
        If KimituJutakuKanki = 2 Then
            Radio気密住その他.Checked = True
        End If

        If KikaiKankiHosiki = 0 Then
            Radio気密住機械給機.Checked = True
        End If
        If KikaiKankiHosiki = 1 Then
            Radio気密住機械排気.Checked = True
        End If
        If KikaiKankiHosiki = 2 Then
            Radio気密住機械ダクト.Checked = True
        End If


        ' All result fields are blanked first, so only the fields that belong to the loaded
        ' ventilation mode get filled in the branches below.
        Text気密住宅床面積.Text = ""
        Text気密住機械排気天井高.Text = ""

        Label気密住自然隙間面積.Text = ""
        Label気密住機械排気住宅気積.Text = ""
        Label気密住機械排気換気量.Text = ""
        Label自然給排気開口面積.Text = ""
        ' There are three filled cases. Airtight with natural ventilation shows the stored opening
        ' area in the gap-area label. Airtight with mechanical scheme 0 shows it in the
        ' intake/exhaust label. Scheme 1 shows floor area, ceiling height, room volume and
        ' airflow. Each case also enables its calculate button.
        If KimituJutaku = 1 And KimituJutakuKanki = 0 Then
            Text気密住宅床面積.Text = YukaMenseki

            YukoKaiko = Val(read_Renamed(30))
            Label気密住自然隙間面積.Text = YukoKaiko
            Button気密住自然隙間計算.Enabled = True
        ElseIf KimituJutaku = 1 And KimituJutakuKanki = 1 Then
            If KikaiKankiHosiki = 0 Then
                Text気密住宅床面積.Text = YukaMenseki

                YukoKaiko = Val(read_Renamed(30))
                Label自然給排気開口面積.Text = YukoKaiko
                Button自然給排気開口面積計算.Enabled = True
            ElseIf KikaiKankiHosiki = 1 Then


                ' The text boxes get the raw stored values, while the Val copies feed the volume
                ' figure.
                Text気密住宅床面積.Text = (read_Renamed(27))
                Text気密住機械排気天井高.Text = (read_Renamed(28))
                YukaMenseki = Val(read_Renamed(27))
                TenjoTakasa = Val(read_Renamed(28))
                HituyoKankiRyo = Val(read_Renamed(32))
                ' Fix drops the fraction. For example, 50.5 × 2.4 = 121.2 is shown as 121.
                Label気密住機械排気住宅気積.Text = Fix(YukaMenseki * TenjoTakasa)
                Label気密住機械排気換気量.Text = HituyoKankiRyo
                Button気密住機械排気計算.Enabled = True

            End If
        End If


        'ロ内装都棟
        If Check内装材ロ.Checked = True Then
            Group特定木質建材.Enabled = True
            Checkパーティクル使用.Enabled = True
            CheckＭＤＦ使用.Enabled = True
            Check合板使用.Enabled = True
            Check構造用パネル使用.Enabled = True
            Checkフローリング使用.Enabled = True
            Check集成材使用.Enabled = True
            Check単板使用.Enabled = True
            'パーティクル
            If Checkパーティクル使用.Checked = True Then
                Radioパーティクル１.Enabled = True
                Radioパーティクル２.Enabled = True
                Radioパーティクル３.Enabled = True

            End If
            'ＭＤＦ
            If CheckＭＤＦ使用.Checked = True Then
                RadioＭＤＦ１.Enabled = True
                RadioＭＤＦ２.Enabled = True
                RadioＭＤＦ３.Enabled = True
            End If
            '合板
            If Check合板使用.Checked = True Then
                Radio合板１.Enabled = True
                Radio合板２.Enabled = True
                Radio合板３.Enabled = True
            End If
            '構造用
            If Check構造用パネル使用.Checked = True Then
                Radio構造用１.Enabled = True
                Radio構造用２.Enabled = True
                Radio構造用３.Enabled = True
            End If
            'フローリング
            If Checkフローリング使用.Checked = True Then
                Radioフローリング１.Enabled = True
                Radioフローリング２.Enabled = True
                Radioフローリング３.Enabled = True
            End If
            '集成材
            If Check集成材使用.Checked = True Then
                Radio集成材１.Enabled = True
                Radio集成材２.Enabled = True
                Radio集成材３.Enabled = True
            End If
            '単板
            If Check単板使用.Checked = True Then
                Radio単板１.Enabled = True
                Radio単板２.Enabled = True
                Radio単板３.Enabled = True
            End If
        End If


    End Sub
    ''' <summary>
    ''' Sets default values in selected KankyoSettei slots: position "0","0", empty folder and
    ''' printer, date flags 1 and 0, and a font name. Slots not listed here are left unchanged.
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
    ''' Val turns the stored position strings into pixel coordinates. Slot 24 is set by the defaults
    ''' but is not read here.
    ''' </summary>
    Private Sub 環境設定読込()
        Me.Left = Val(KankyoSettei(0))
        Me.Top = Val(KankyoSettei(1))
        DATADRIVE = KankyoSettei(10)
        Pinsatu = KankyoSettei(20)
        DATEinsatuCHK = Val(KankyoSettei(21))
        DATEinsatu = Val(KankyoSettei(22))
        InsatuFont = KankyoSettei(25)

    End Sub


    ''' <summary>
    ''' HyosiKomoku runs before the title is rebuilt from Komoku(0).
    ''' </summary>
    Private Sub ToolStrip印刷_Click(sender As System.Object, e As System.EventArgs) Handles ToolStrip印刷.Click
        HyosiKomoku()
        Me.Text = "空気Ｃｈｅｃｋ５ ver" + VERSION + "　　" & Komoku(0)


        If KimituJutaku = 1 Then
            ' Each mode checks the value its result depends on. Natural ventilation and mechanical
            ' scheme 0 check YukoKaiko, and scheme 1 checks HituyoKankiRyo. The messages are only
            ' informational, and printing goes ahead either way.
            If KimituJutakuKanki = 0 And YukoKaiko = 0 Then
                MessageBox.Show("自然給排気口の有効開口面積が、計算してありません。",
                   "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf KimituJutakuKanki = 1 And KikaiKankiHosiki = 0 And YukoKaiko = 0 Then
                MessageBox.Show("自然排気口の有効開口面積が、計算してありません。",
                               "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf KimituJutakuKanki = 1 And KikaiKankiHosiki = 1 And HituyoKankiRyo = 0 Then
                MessageBox.Show("機械換気設備の換気量が、計算してありません。",
                               "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        ' The tabs and toolbar are disabled while insatu is shown, and nothing in this handler
        ' turns them back on.
        TabControl1.Enabled = False
        ToolStrip1.Enabled = False
        insatu.Show()

    End Sub

    Private Sub ToolStrip新規_Click(sender As System.Object, e As System.EventArgs) Handles ToolStrip新規.Click
        ' FileSinki runs only when the user answers Yes.
        If MessageBox.Show("新規作成します。" & vbCr & "入力されたＤＡＴＡは、全てクリアします。" & vbCr _
                        & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            FileSinki()
        End If

    End Sub

    Private Sub ToolStrip読込_Click(sender As System.Object, e As System.EventArgs) Handles ToolStrip読込.Click
        Dim ret As System.Windows.Forms.DialogResult
        Dim r As String
        Dim i As Integer
        Dim dName As String = ""





        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True

        TabControl1.Enabled = False
        ToolStrip1.Enabled = False
        ' The starting folder is DATADRIVE if it is set. Otherwise it is KihonFolder if that
        ' folder exists, and My Documents if it does not.
        dName = KihonFolder

        If DATADRIVE = "" Then

            If System.IO.Directory.Exists(dName) = True Then
                OpenFileDialog1.InitialDirectory = dName

            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If


        Else

            OpenFileDialog1.InitialDirectory = DATADRIVE

        End If

        OpenFileDialog1.Filter =
          "空気Check用ファイル(*.ukbn)|*.ukbn"

        ' Clearing FileName opens the dialog empty. The name chosen here is the one data_read
        ' later reads.
        OpenFileDialog1.FileName = ""
        ret = OpenFileDialog1.ShowDialog
        If ret = System.Windows.Forms.DialogResult.OK Then

            ' FileSinki runs before data_read, so the loaded values go onto a form that FileSinki
            ' has already handled.
            FileSinki()

            data_read()

            DATADRIVE = ""

            ' Forward slashes are changed to backslashes so one separator can be used to split the
            ' path.
            r = Replace(OpenFileDialog1.FileName, "/", "\")

            ' Each pass moves everything up to and including the next "\" from r into DATADRIVE.
            ' The loop ends through Exit For when no separator is left. For example,
            ' "C:\data\a.ukbn" leaves DATADRIVE as "C:\data\" and r as "a.ukbn".
            For i = 0 To Len(r)

                If InStr(r, "\", CompareMethod.Binary) > 0 Then

                    DATADRIVE = DATADRIVE & Strings.Left(r, InStr(r, "\", CompareMethod.Binary))
                    r = Mid(r, InStr(r, "\", CompareMethod.Binary) + 1)

                Else

                    Exit For

                End If

            Next i

            ' Removes the trailing backslash, so "C:\data\" becomes "C:\data". The next open
            ' dialog then starts in that folder.
            DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)

            FileName = r

            Me.Text = "空気Ｃｈｅｃｋ５ ver" + VERSION + "　　" & Komoku(0)

        End If
        ' The tabs and toolbar are re-enabled whether the dialog was confirmed or cancelled.
        TabControl1.Enabled = True
        ToolStrip1.Enabled = True

    End Sub
End Class
