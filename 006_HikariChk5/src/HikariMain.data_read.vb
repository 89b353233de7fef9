' Loads a project from a binary .hkbn file into the form, and drives the toolbar's new, open, save
' and print actions. ToolStrip読込_Click lets the user pick a file and calls FileSinki, then
' data_read. data_read reads the file into a fixed-size Object array, copies its slots into
' Komoku, the floor (Yuka) and window (Mado) tables and their totals, and then shows entry 1 of
' each table. The open handler then splits the path into DATADRIVE and FileName, which the save
' handler reuses as dialog defaults. Print and save first refresh Komoku through HyosiKomoku and
' recompute window areas through MadoMensekiKeisan.
Partial Public Class HikariMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects OpenFileDialog1.FileName to be set already; if Dir finds no match it shows a warning
    ''' and returns before opening anything.
    ''' </summary>
    Private Sub data_read()
        Dim k As Integer
        Dim p As Integer
        ' Slots 0 to 2100 (2101 in all); the slot numbers used below are the file's layout.
        Dim kTemp(2100) As Object
        Dim r As String = ""

        Cursor.Current = Cursors.WaitCursor
        r = OpenFileDialog1.FileName
        If Dir(r) = "" Then
            Cursor.Current = Cursors.Default
            'メッセージを表示
            MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' File number 1 is fixed; the Finally block frees it even when FileGet throws.
        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read)
        Try
            FileGet(1, kTemp)
        Finally
            FileClose(1)
        End Try

        ' Slots 8 and 9 fill Komoku 10 and 11, while slots 10 to 19 fill Komoku 0 to 9, so slot 13
        ' becomes Komoku(3).
        Komoku(10) = kTemp(8)
        Komoku(11) = kTemp(9)
        '項目へ取り込み
        For k = 0 To 9
            Komoku(k) = kTemp(k + 10)
        Next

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

        ' Val turns an empty or non-numeric slot into 0.
        YukaCount = Val(kTemp(21))
        YukaMenseki = Val(kTemp(22))
        MadoCount = Val(kTemp(23))
        MaxMadoMenseki = Val(kTemp(24))
        HigasiMadoMenseki = Val(kTemp(25))
        MinamiMadoMenseki = Val(kTemp(26))
        NisiMadoMenseki = Val(kTemp(27))
        KitaMadoMenseki = Val(kTemp(28))
        MaueMadoMenseki = Val(kTemp(29))

        HigasiMado = Val(kTemp(30))
        MinamiMado = Val(kTemp(31))
        NisiMado = Val(kTemp(32))
        KitaMado = Val(kTemp(33))
        MaueMado = Val(kTemp(34))

        Yuka1Count = Val(kTemp(35))
        Yuka2Count = Val(kTemp(36))
        HigasiMadoCount = Val(kTemp(37))
        MinamiMadoCount = Val(kTemp(38))
        NisiMadoCount = Val(kTemp(39))
        KitaMadoCount = Val(kTemp(40))
        MaueMadoCount = Val(kTemp(41))

        ' Setting Checked fires Radio部屋毎面積_CheckedChanged, which clears the room and total fields,
        ' so the displays are filled only after this point.
        Radio部屋毎面積.Checked = kTemp(80)
        Radio合計面積.Checked = kTemp(81)

        ' Floor row k, column p sits at slot 90+10k+p: row 1 uses 100 to 104 and row 99 uses 1080
        ' to 1084. Row 0 is never loaded.
        For k = 1 To 99
            For p = 0 To 4
                Yuka(k, p) = kTemp(90 + (k * 10) + p)
            Next p
        Next k

        ' Window rows start at 1090+10k: row 1 uses 1100 to 1104 and row 99 uses 2080 to 2084,
        ' inside the 2100 bound.
        For k = 1 To 99
            For p = 0 To 4
                Mado(k, p) = kTemp(1090 + (k * 10) + p)
            Next p
        Next k

        ' In per-room mode the first floor entry is shown with a counter such as "1 / 4";
        ' otherwise only the total goes into the editable total box.
        If Radio部屋毎面積.Checked Then
            YukaIndex = 1
            Combo面積居室名.Text = Yuka(YukaIndex, 0)
            Text部屋寸法１.Text = Yuka(YukaIndex, 1)
            Text部屋寸法２.Text = Yuka(YukaIndex, 2)
            Label床面積.Text = Format(Yuka(YukaIndex, 3), "0.00")
            Label床面積合計.Text = Format(YukaMenseki, "0.00")
            Combo階数.Text = Yuka(YukaIndex, 4)
            Label登録数.Text = YukaIndex & " / " & YukaCount
        Else
            Text床面積合計.Text = YukaMenseki
        End If

        ' The window panel shows entry 1 in both area modes.
        MadoIndex = 1
        Combo窓位置.Text = Mado(MadoIndex, 0)
        Text窓寸法１.Text = Mado(MadoIndex, 1)
        Text窓寸法２.Text = Mado(MadoIndex, 2)
        Text窓箇所.Text = Mado(MadoIndex, 3)
        Combo窓居室名.Text = Mado(MadoIndex, 4)

        Label窓登録数.Text = MadoIndex & " / " & MadoCount
        Label窓東面積.Text = Format(HigasiMadoMenseki, "0.00")
        Label窓南面積.Text = Format(MinamiMadoMenseki, "0.00")
        Label窓西面積.Text = Format(NisiMadoMenseki, "0.00")
        Label窓北面積.Text = Format(KitaMadoMenseki, "0.00")
        Label窓真上面積.Text = Format(MaueMadoMenseki, "0.00")
        Label窓合計面積.Text = Format(MaxMadoMenseki, "0.00")

        ' Ratios are shown as stored, unlike the areas above, which are formatted to two decimals.
        Label窓東割合.Text = HigasiMado
        Label窓南割合.Text = MinamiMado
        Label窓西割合.Text = NisiMado
        Label窓北割合.Text = KitaMado
        Label窓真上割合.Text = MaueMado
    End Sub
    ''' <summary>
    ''' Writes only these KankyoSettei indices; 環境設定読込 later converts them.
    ''' </summary>
    Private Sub 初期環境設定()
        '上部
        KankyoSettei(0) = "0"         '開始座標Ｘ
        KankyoSettei(1) = "0"         '開始座標Ｙ
        '下部
        'フォルダー関連
        KankyoSettei(10) = ""         'データＦＤＯ
        KankyoSettei(20) = ""         '出力ＰＤＯ
        'プリントアウト関連
        KankyoSettei(21) = 1          '日付出力ＣＨＫ
        KankyoSettei(22) = 0          '日付出力位置
        'フォント関連
        KankyoSettei(24) = ""         '使用フォント
        KankyoSettei(25) = "ＭＳ ゴシック"         '印刷使用フォント

    End Sub
    Private Sub 環境設定読込()
        ' Val makes a missing or non-numeric coordinate 0, so the form opens at the top-left
        ' corner.
        Me.Left = Val(KankyoSettei(0))               '開始座標Ｘ
        Me.Top = Val(KankyoSettei(1))                '開始座標Ｙ

        DATADRIVE = KankyoSettei(10)             'データＦＤＯ
        Pinsatu = KankyoSettei(20)               '出力ＰＤＯ
        DATEinsatuCHK = Val(KankyoSettei(21))    '日付出力ＣＨＫ
        DATEinsatu = Val(KankyoSettei(22))       '日付出力位置
        InsatuFont = KankyoSettei(25)            '印刷使用フォント
    End Sub

    Private Sub ToolStrip印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip印刷.Click
        '項目更新
        If Radio合計面積.Checked Then
            ' In total-area mode the typed total replaces YukaMenseki before printing;
            ' Val("12.5a") gives 12.5.
            YukaMenseki = Val(Text床面積合計.Text)
        End If

        HyosiKomoku()
        Me.Text = "光視Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)
        MadoMensekiKeisan()

        ' Show does not wait for the print form, so tabs and toolbar stay disabled when this
        ' handler returns.
        TabControl1.Enabled = False

        ToolStrip1.Enabled = False

        insatu.Show()
    End Sub

    Private Sub ToolStrip新規_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip新規.Click
        'メッセージを表示し、結果によって動作を変える
        If MessageBox.Show("新規作成します。" & vbCr _
            & "入力されたＤＡＴＡは、全てクリアします。" & vbCr & vbCr _
            & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
            ' FileSinki runs only when the user answers Yes.
            FileSinki()
        End If
    End Sub
    Private Sub ToolStrip読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip読込.Click
        Dim k As Integer
        Dim r As String
        Dim Result As System.Windows.Forms.DialogResult

        Dim kihonDrive As String = ""

        OpenFileDialog1.Multiselect = False                                     '複数指定無効
        OpenFileDialog1.AddExtension = True                                     '拡張子
        OpenFileDialog1.CheckFileExists = True                                  'ファイル存在確認
        OpenFileDialog1.ValidateNames = True                                    'ファイル名のチェック

        TabControl1.Enabled = False

        ToolStrip1.Enabled = False

        kihonDrive = KihonFolder
        ' The start folder is the last used DATADRIVE, else KihonFolder if it exists, else My
        ' Documents.
        If DATADRIVE = "" Then
            If System.IO.Directory.Exists(kihonDrive) Then
                OpenFileDialog1.InitialDirectory = kihonDrive
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            OpenFileDialog1.InitialDirectory = DATADRIVE
        End If

        OpenFileDialog1.Filter = "光視Check用ファイル(*.hkbn)|*.hkbn"          '拡張子指定
        OpenFileDialog1.FileName = ""                                           'ファイルクリア

        Result = OpenFileDialog1.ShowDialog

        If Result = System.Windows.Forms.DialogResult.OK Then
            ' The same FileSinki routine as the New button runs before data_read fills the
            ' controls from the file.
            FileSinki()

            data_read()

            DATADRIVE = ""
            ' For "C:\data\a\x.hkbn" the loop moves "C:\", "data\" and "a\" into DATADRIVE,
            ' leaving r = "x.hkbn". At most 11 separators are moved.
            r = Replace(OpenFileDialog1.FileName, "/", "\")
            For k = 0 To 10
                If InStr(r, "\") > 0 Then
                    DATADRIVE = DATADRIVE & Strings.Left(r, InStr(r, "\"))
                    r = Mid(r, InStr(r, "\") + 1)
                Else
                    Exit For
                End If
            Next k
            ' Drops the trailing backslash, giving "C:\data\a".
            DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)
            FileName = r
            Me.Text = "光視Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)
        End If

        ' Re-enabled whether the dialog was accepted or cancelled.
        TabControl1.Enabled = True

        ToolStrip1.Enabled = True
    End Sub

    Private Sub ToolStrip保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip保存.Click
        Dim Result As System.Windows.Forms.DialogResult
        Dim kihonDrive As String = ""

        ' Saving needs YukoKigenChk2; otherwise it returns before any control is disabled.
        If YukoKigenChk2 Then
            '性能表示共通事項計算内容（その２）（フラグ）対応しているかで計算の仕方が変わる
        Else
            MessageBox.Show("性能表示計算仕様ではないので、保存できません。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If


        SaveFileDialog1.OverwritePrompt = True

        '項目更新
        HyosiKomoku()

        MadoMensekiKeisan()

        TabControl1.Enabled = False

        ToolStrip1.Enabled = False

        kihonDrive = KihonFolder
        If DATADRIVE = "" Then
            If System.IO.Directory.Exists(kihonDrive) Then
                SaveFileDialog1.InitialDirectory = kihonDrive
            Else
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            SaveFileDialog1.InitialDirectory = DATADRIVE
        End If
        SaveFileDialog1.Filter = "光視Check用ファイル(*.hkbn)|*.hkbn"          '拡張子指定
        If FileName = "" Then
            SaveFileDialog1.FileName = ""
        Else
            ' Cuts at the first dot, so "a.b.hkbn" is offered as "a".
            If InStr(FileName, ".") > 0 Then
                FileName = Strings.Left(FileName, (InStr(FileName, ".") - 1))
            End If
            SaveFileDialog1.FileName = FileName
        End If

        Result = SaveFileDialog1.ShowDialog

        If Result = System.Windows.Forms.DialogResult.OK Then
            'ファイル保存
            savefile()

            Me.Text = "光視Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)
        End If

        TabControl1.Enabled = True

        ToolStrip1.Enabled = True
    End Sub

    Private Sub Text数字以外_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text部屋寸法２.KeyPress, Text部屋寸法１.KeyPress, Text床面積合計.KeyPress, Text窓箇所.KeyPress, Text窓寸法２.KeyPress, Text窓寸法１.KeyPress
        '数字以外の入力を無効（削除キーと小数点は除く）
        If (e.KeyChar < "0" Or e.KeyChar > "9") AndAlso (Not e.KeyChar = vbBack And Not e.KeyChar = ".") Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Handles both radio buttons, so one switch runs it twice (once for the unchecked button and
    ''' once for the checked one). The final state depends only on Radio部屋毎面積: per-room mode clears
    ''' the total box, and total mode clears every per-room field.
    ''' </summary>
    Private Sub Radio部屋毎面積_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio合計面積.CheckedChanged, Radio部屋毎面積.CheckedChanged
        If Radio部屋毎面積.Checked Then                         'コントロールの状態
            Group部屋毎面積.Enabled = True
            Text床面積合計.Text = ""
            Group合計床面積.Enabled = False
        Else
            Group合計床面積.Enabled = True
            Combo階数.Text = ""
            Combo面積居室名.Text = ""
            Text部屋寸法１.Text = ""
            Text部屋寸法２.Text = ""
            Label床面積.Text = ""
            Label床面積合計.Text = ""
            Label登録数.Text = ""
            Group部屋毎面積.Enabled = False
        End If
    End Sub
End Class
