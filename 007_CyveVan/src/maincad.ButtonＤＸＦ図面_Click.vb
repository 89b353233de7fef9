' Handles several toolbar and menu actions of the main CAD form: the floor-area option toggle, the
' switch into the DXF drawing view, DXF loading from a chosen origin, and starting the companion
' check programs. The DXF button copies form inputs and W-prefixed working values into shared
' fields of the class. It then hides the editing tools and redraws through GamenSaiHyoji3. Before
' any companion program is started, リンク保存 writes project and designer fields to a text file in the
' user's Templates folder. The DXF load pauses Timer2 around 読込操作DXF and restores it according to
' JidoHozonChk.
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The flag is updated on every change, in both directions, before YukaMensekiSantei and then
    ''' TyokuNyuryokuYukaMenseki are called in that fixed order.
    ''' </summary>
    Private Sub Check考慮無床面有_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check考慮無床面有.CheckedChanged
        If Check考慮無床面有.Checked = True Then
            YukamensekiKoryoChk = True
        Else
            YukamensekiKoryoChk = False
        End If
        Call YukaMensekiSantei()
        Call TyokuNyuryokuYukaMenseki()

    End Sub

    Private Sub ButtonＤＸＦ図面_Click(sender As System.Object, e As System.EventArgs) Handles ButtonＤＸＦ図面.Click
        Dim Hoan As Integer

        ' Val reads only a leading number and gives 0 for empty or non-numeric text. So a blank
        ' box, "0" or text such as "abc" all stop here with the prompt, and no shared value below
        ' is changed.
        If Val(Text単位グリッド.Text) = 0 Then
            MessageBox.Show("グリッド寸法を、入力してください。",
                          "確認",
                          MessageBoxButtons.OK,
                          MessageBoxIcon.Information)
            Exit Sub
        Else
            ' Fix truncates toward zero after scaling, which keeps one decimal without rounding.
            ' For example, 910.47 becomes Fix(9104.7) / 10 = 910.4, and -3.25 becomes Fix(-32.5) /
            ' 10 = -3.2.
            GRID = Fix(Val(Text単位グリッド.Text) * 10) / 10
        End If

        GaiyoSetteiCHK = False
        HozonCHK = True

        'タイトルバー表示
        If FormNameChk = False Then
            Me.Text = "壁Ｃｈｅｃｋ５　　　" & Text工事名称.Text
        Else
            Me.Text = "壁Ｃｈｅｃｋ５　　　" & FileName
        End If

        ' These seismic values come from labels rather than inputs, and Val turns a blank label
        ' into 0.
        JisinRyoku(1) = Val(Label地震１階.Text)
        JisinRyoku(2) = Val(Label地震２階.Text)
        JisinRyoku(3) = Val(Label地震３階.Text)
        HuatuRyoku = Val(List風圧.SelectedItem.ToString)

        ' Komoku slots 0 to 11 follow this fixed order. リンク保存 writes the same text boxes in a
        ' different order, so the two sequences have to be kept in step separately.
        Komoku(0) = Text工事名称.Text
        Komoku(1) = Text設計郵便.Text
        Komoku(2) = Text設計住所１.Text
        Komoku(3) = Text設計事名１.Text
        Komoku(4) = Text設計氏名.Text
        Komoku(5) = Text設計電話.Text
        Komoku(6) = Text設計事登録.Text
        Komoku(7) = Text設計資格.Text
        Komoku(8) = Text工事場所.Text
        Komoku(9) = Text提出年月日.Text
        Komoku(10) = Text設計住所２.Text
        Komoku(11) = Text設計事名２.Text

        '保存準備
        YaneSyurui = WYaneSyurui
        ' Each W-prefixed value is copied into its counterpart without the W. The same pairing is
        ' repeated further down for TaiSinTokyu through SekisetuHukasa and for the wind-related
        ' settings.
        Kaidate = WKaidate
        JibanSyurui = WJibanSyurui
        JibanBairitu = WJibanBairitu
        JisinTiikiKeisu = WJisinTiikiKeisu
        TaisinSeinoBaratuki = WTaisinSeinoBaratuki

        Koya3kaiChk = Check小屋裏利用.Checked

        ' In KakuSunpo, the first index 0 to 2 picks the Text1xx, Text2xx or Text3xx row, and the
        ' second index 0 to 3 picks the column digit.
        KakuSunpo(0, 0) = Val(Text100.Text)
        KakuSunpo(0, 1) = Val(Text101.Text)
        KakuSunpo(0, 2) = Val(Text102.Text)
        KakuSunpo(0, 3) = Val(Text103.Text)
        KakuSunpo(1, 0) = Val(Text200.Text)
        KakuSunpo(1, 1) = Val(Text201.Text)
        KakuSunpo(1, 2) = Val(Text202.Text)
        KakuSunpo(1, 3) = Val(Text203.Text)
        KakuSunpo(2, 0) = Val(Text300.Text)
        KakuSunpo(2, 1) = Val(Text301.Text)
        KakuSunpo(2, 2) = Val(Text302.Text)
        KakuSunpo(2, 3) = Val(Text303.Text)

        ' Only slots 1 to 3 of MitukeMensekiX and MitukeMensekiY are written here; index 0 is left
        ' as it was.
        MitukeMensekiX(1) = Val(Text筋かい面Ｘ１.Text)
        MitukeMensekiX(2) = Val(Text筋かい面Ｘ２.Text)
        MitukeMensekiX(3) = Val(Text筋かい面Ｘ３.Text)
        MitukeMensekiY(1) = Val(Text筋かい面Ｙ１.Text)
        MitukeMensekiY(2) = Val(Text筋かい面Ｙ２.Text)
        MitukeMensekiY(3) = Val(Text筋かい面Ｙ３.Text)

        ' If neither radio button is checked, MensekiCHK keeps its previous value. KyoyoHensinRitu
        ' below behaves the same way.
        If Radio簡易計算.Checked = True Then
            MensekiCHK = 0
        ElseIf Radio精算面積.Checked = True Then
            MensekiCHK = 1
        End If

        If Radio偏心３０.Checked = True Then
            KyoyoHensinRitu = 0.3
        ElseIf Radio偏心１５.Checked = True Then
            KyoyoHensinRitu = 0.15
        End If

        If Check９００未満算定.Checked = True Then
            Miman900Chk = True
        Else
            Miman900Chk = False
        End If


        TaiSinTokyu = WTaiSinTokyu
        TiikiKeisu = WTiikiKeisu
        TasetuTiku = WTasetuTiku
        SekisetuHukasa = WSekisetuHukasa

        ' With TaiSinTokyu = 1, only slots 0 and 2 are filled. Kaidate 0 gives slot 2 = 0, Kaidate
        ' 1 gives slot 2 = JisinRyoku(2), and any other Kaidate leaves both slots unchanged. Slots
        ' 1 and 3 keep their earlier values. Any other TaiSinTokyu reads all four slots from the
        ' performance labels.
        If TaiSinTokyu = 1 Then
            For Hoan = 0 To 3
                If Kaidate = 0 Then
                    TaiSinKabeRyo(0) = JisinRyoku(1) '1階 地震用必要壁量
                    TaiSinKabeRyo(2) = 0 '2階 地震用必要壁量
                ElseIf Kaidate = 1 Then
                    TaiSinKabeRyo(0) = JisinRyoku(1) '1階 地震用必要壁量
                    TaiSinKabeRyo(2) = JisinRyoku(2) '2階 地震用必要壁量
                End If
            Next
        Else
            '性能方式
            TaiSinKabeRyo(0) = Val(Label性能屋根壁量１階.Text)
            TaiSinKabeRyo(1) = Val(Label性能積雪壁量１階.Text)
            TaiSinKabeRyo(2) = Val(Label性能屋根壁量２階.Text)
            TaiSinKabeRyo(3) = Val(Label性能積雪壁量２階.Text)
        End If

        Seino_YaneSyurui = Seino_WYaneSyurui
        TaiHuTokyu = WTaiHuTokyu
        KijunHusoku = WKijunHusoku
        ' An empty coefficient label falls back to HuatuRyoku, taken from the wind list, and sets
        ' both per-floor coefficients to zero. Otherwise all three values come from labels.
        If Label耐風壁量係数.Text = "" Then
            TaiHuKabeRyo = HuatuRyoku
            TaiHuatuKeisu1 = 0
            TaiHuatuKeisu2 = 0
        Else
            TaiHuKabeRyo = Val(Label耐風壁量係数.Text)
            TaiHuatuKeisu1 = Val(Label風圧力係数１階.Text)
            TaiHuatuKeisu2 = Val(Label風圧力係数２階.Text)
        End If
        YaneKobai = Val(Text耐風屋根勾配.Text)

        JibanSyubetuKeisuChk = WJibanSyubetuKeisuChk

        DXF_HyojiChk = True

        ritumen_bord.Visible = True

        ' From here on every drawing-tool radio button is hidden. Only the X and Y direction
        ' buttons stay visible, and both are moved to Top = 10 inside GroupBox2.
        RadioButton補助線.Visible = False  '補助線線キャンセルボタン非表示
        RadioButton単線削除.Visible = False  '単線キャンセルボタン非表示
        RadioButtonエリア削除.Visible = False  '単面キャンセルボタン非表示
        RadioButton四角床.Visible = False 'エリア面積ボタン非表示
        RadioButton移動.Visible = False   '移動ボタン非表示
        RadioButton複写.Visible = False '複写非表示
        RadioButton選択.Visible = False '選択非表示
        RadioButton三角床.Visible = False '三角床非表示
        RadioButton壁05.Visible = False 'mm05非表示
        RadioButton壁10.Visible = False 'mm10非表示
        RadioButton壁15.Visible = False 'mm15非表示
        RadioButton壁20.Visible = False 'mm20非表示
        RadioButton壁25.Visible = False 'mm25非表示
        RadioButton壁30.Visible = False 'mm30非表示
        RadioButton壁35.Visible = False 'mm35非表示
        RadioButton壁40.Visible = False 'mm40非表示
        RadioButton壁45.Visible = False 'mm45非表示
        RadioButton壁50.Visible = False 'mm50非表示
        RadioButton平行複写.Visible = False '平行複写
        RadioButton単柱.Visible = False '単柱非表示
        RadioButton梁配置.Visible = False '梁配置非表示
        RadioButton通し柱.Visible = False '通し柱非表示
        RadioButton出隅柱.Visible = False '出隅柱非表示
        RadioButton準壁1.Visible = False '準壁1非表示
        RadioButton準壁2.Visible = False '準壁2非表示
        RadioButton準壁3.Visible = False '準壁3非表示
        RadioButton準壁4.Visible = False '準壁4非表示
        RadioButton準壁5.Visible = False '準壁5非表示
        RadioButton準壁6.Visible = False '準壁6非表示
        RadioButton多角入力.Visible = False '多角形非表示
        RadioButton火打.Visible = False '火打ちボタン非表示
        RadioButton耐壁線.Visible = False '耐壁線非表示
        RadioButton特殊壁.Visible = False '特殊壁非表示
        RadioButton数値入力.Visible = False '数値入力非表示
        RadioButton制震金具.Visible = False '制震金具非表示
        RadioButton特殊A.Visible = False
        RadioButton特殊B.Visible = False
        RadioButton特殊C.Visible = False
        RadioButton特殊D.Visible = False
        RadioButton特殊E.Visible = False
        RadioButton特殊F.Visible = False
        RadioButton特殊G.Visible = False
        RadioButton特殊H.Visible = False
        RadioButton特殊I.Visible = False
        RadioButton特殊J.Visible = False
        RadioButton特殊K.Visible = False
        RadioButton特殊L.Visible = False
        RadioButton特殊M.Visible = False
        RadioButton特殊N.Visible = False
        RadioButton特殊O.Visible = False
        RadioButton特殊P.Visible = False
        RadioButton特殊Q.Visible = False
        RadioButton特殊R.Visible = False
        RadioButton特殊S.Visible = False
        RadioButton特殊T.Visible = False
        RadioButton三角編集.Visible = False '三角編集非表示
        RadioButton計測.Visible = False
        RadioButton選択2.Visible = False
        RadioButton床面積ライン.Visible = False
        RadioButton屋根ライン.Visible = False
        RadioButtonバルライン.Visible = False
        RadioButton小屋裏ライン.Visible = False
        RadioButton外壁ライン.Visible = False
        RadioButton内壁ライン.Visible = False
        RadioButton境界線.Visible = False
        RadioButtonＸ方向.Visible = True  '軸移動ボタン表示
        RadioButtonＹ方向.Visible = True  '軸移動ボタン表示

        ToolTip1.SetToolTip(RadioButtonＸ方向, "Ｘ方向算定用")
        ToolTip1.SetToolTip(RadioButtonＹ方向, "Ｙ方向算定用")

        RadioButtonＸ方向.Top = 10
        RadioButtonＹ方向.Top = 10
        ToolStripStatusLabel4.Text = ""

        ' GroupBox2 is shrunk to 55 by 38 so that it holds just the two direction buttons.
        GroupBox2.Height = 38
        GroupBox2.Width = 55

        TabControl1.Visible = False
        ' DoEvents processes pending window messages, so the hidden TabControl is repainted away
        ' before the panels are disabled and the view is redrawn.
        Application.DoEvents()
        Panelグリッド分割.Enabled = False
        Panel上下階枠.Enabled = False
        GroupBox1.Visible = False
        StatusStrip1.Visible = True
        ToolStrip概要.Checked = False
        ToolStrip概要.Image = My.Resources.Settei1

        ' The X direction is selected every time this view is entered, whatever was chosen before.
        RadioButtonＸ方向.Checked = True


        JikuHyoji = 1

        ' GamenSaiHyoji3 runs only after all the shared values above and JikuHyoji have been
        ' assigned. GroupBox2 is shown only after GamenSaiHyoji3 returns.
        Call GamenSaiHyoji3()

        GroupBox2.Visible = True
        Button接合金物一覧.Visible = False

        sub_bord.Focus()

    End Sub

    Private Sub ＤＸＦ読込原点ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 原点中央ToolStripMenuItem.Click, 原点左上ToolStripMenuItem.Click, 原点右上ToolStripMenuItem.Click, 原点左下ToolStripMenuItem.Click, 原点右下ToolStripMenuItem.Click
        ' Timer2 is switched off before 読込操作DXF, so its Tick cannot run during the load.
        ' Afterwards it is switched on only when JidoHozonChk is True. A load therefore leaves
        ' Timer2 off otherwise, even if it was running before.
        Timer2.Enabled = False

        ' All five origin menu items share this handler and differ only in Tag. The Tag is read
        ' through late binding and stored in DXF_GentenIchi before 読込操作DXF is called.
        DXF_GentenIchi = sender.tag
        Call 読込操作DXF()
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If

    End Sub

    Private Sub 部材ＣｈｅｃｋToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 部材ＣｈｅｃｋToolStripMenuItem.Click, 火災ＣｈｅｃｋToolStripMenuItem.Click, 劣化ＣｈｅｃｋToolStripMenuItem.Click, 維持ＣｈｅｃｋToolStripMenuItem.Click, 温熱ＣｈｅｃｋToolStripMenuItem.Click, 空気ＣｈｅｃｋToolStripMenuItem.Click, 光視ＣｈｅｃｋToolStripMenuItem.Click, 音ＣｈｅｃｋToolStripMenuItem.Click, 高齢ＣｈｅｃｋToolStripMenuItem.Click
        ' Tag values 1 to 9 each select one program. Any other Tag matches no case, so nothing is
        ' shown and nothing is started. Every case follows the same steps: check the file, show a
        ' stop message if it is absent, otherwise write the link file and start the program.
        Select Case sender.tag
            Case 1
                ' Dir returns an empty string when no file matches the path. That empty result is
                ' the only test for a missing program.
                If Dir(Application.StartupPath & "\BuzaiChk5.exe", FileAttribute.Normal) = "" Then
                    System.Windows.Forms.MessageBox.Show("「部材Ｃｈｅｃｋ５」が見つかりません。" & vbCr, "起動エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop)
                Else
                    ' The link file must be written before Shell, because Shell returns without
                    ' waiting and the started program reads the file on its own. Path.Combine joins
                    ' with the host's separator, so the started program finds its .config beside it.
                    Call リンク保存()
                    Shell(System.IO.Path.Combine(Application.StartupPath, "BuzaiChk5.exe"), AppWinStyle.NormalFocus)
                End If
            Case 2
                If Dir(Application.StartupPath & "\KasaiChk5.exe", FileAttribute.Normal) = "" Then
                    System.Windows.Forms.MessageBox.Show("「火災Ｃｈｅｃｋ５」が見つかりません。" & vbCr, "起動エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop)
                Else
                    Call リンク保存()
                    Shell(System.IO.Path.Combine(Application.StartupPath, "KasaiChk5.exe"), AppWinStyle.NormalFocus)
                End If
            Case 3
                If Dir(Application.StartupPath & "\RekkaChk5.exe", FileAttribute.Normal) = "" Then
                    System.Windows.Forms.MessageBox.Show("「劣化Ｃｈｅｃｋ５」が見つかりません。" & vbCr, "起動エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop)
                Else
                    Call リンク保存()
                    Shell(System.IO.Path.Combine(Application.StartupPath, "RekkaChk5.exe"), AppWinStyle.NormalFocus)
                End If
            Case 4
                If Dir(Application.StartupPath & "\IjikanriChk5.exe", FileAttribute.Normal) = "" Then
                    System.Windows.Forms.MessageBox.Show("「維持Ｃｈｅｃｋ５」が見つかりません。" & vbCr, "起動エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop)
                Else
                    Call リンク保存()
                    Shell(System.IO.Path.Combine(Application.StartupPath, "IjikanriChk5.exe"), AppWinStyle.NormalFocus)
                End If
            Case 5
                If Dir(Application.StartupPath & "\NetuChk5.exe", FileAttribute.Normal) = "" Then
                    System.Windows.Forms.MessageBox.Show("「温熱Ｃｈｅｃｋ５」が見つかりません。" & vbCr, "起動エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop)
                Else
                    Call リンク保存()
                    Shell(System.IO.Path.Combine(Application.StartupPath, "NetuChk5.exe"), AppWinStyle.NormalFocus)
                End If
            Case 6
                If Dir(Application.StartupPath & "\KukiChk5.exe", FileAttribute.Normal) = "" Then
                    System.Windows.Forms.MessageBox.Show("「空気Ｃｈｅｃｋ５」が見つかりません。" & vbCr, "起動エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop)
                Else
                    Call リンク保存()
                    Shell(System.IO.Path.Combine(Application.StartupPath, "KukiChk5.exe"), AppWinStyle.NormalFocus)
                End If
            Case 7
                If Dir(Application.StartupPath & "\HikariChk5.exe", FileAttribute.Normal) = "" Then
                    System.Windows.Forms.MessageBox.Show("「光視Ｃｈｅｃｋ５」が見つかりません。" & vbCr, "起動エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop)
                Else
                    Call リンク保存()
                    Shell(System.IO.Path.Combine(Application.StartupPath, "HikariChk5.exe"), AppWinStyle.NormalFocus)
                End If
            Case 8
                If Dir(Application.StartupPath & "\OtoChk5.exe", FileAttribute.Normal) = "" Then
                    System.Windows.Forms.MessageBox.Show("「音Ｃｈｅｃｋ５」が見つかりません。" & vbCr, "起動エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop)
                Else
                    Call リンク保存()
                    Shell(System.IO.Path.Combine(Application.StartupPath, "OtoChk5.exe"), AppWinStyle.NormalFocus)
                End If
            Case 9
                If Dir(Application.StartupPath & "\KoreiChk5.exe", FileAttribute.Normal) = "" Then
                    System.Windows.Forms.MessageBox.Show("「高齢Ｃｈｅｃｋ５」が見つかりません。" & vbCr, "起動エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop)
                Else
                    Call リンク保存()
                    Shell(System.IO.Path.Combine(Application.StartupPath, "KoreiChk5.exe"), AppWinStyle.NormalFocus)
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Writes twelve project and designer text fields, one per line, into SeinoWORKCHK.DAT under
    ''' the user's Templates folder. If that folder does not exist, nothing is written, and the
    ''' caller starts the program anyway.
    ''' </summary>
    Private Sub リンク保存()
        Dim Dir_Name As String
        Dim PPath As String
        Dim FPath As String


        Dir_Name = ""
        PPath = ""

        ' Environment.GetFolderPath returns an empty string when the special folder is not
        ' available, and Directory.Exists then fails.
        PPath = Environment.GetFolderPath(Environment.SpecialFolder.Templates)

        If Directory.Exists(PPath) Then
            FPath = Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\SeinoWORKCHK.DAT"
            Dir_Name = Dir(FPath, FileAttribute.Normal)

            ' Any existing file is deleted first, so the new file holds only the lines from this
            ' call.
            If Dir_Name <> "" Then
                File.Delete(FPath)
            End If
            ' fileNO is a class-level field, not a local. FreeFile returns a file number that is
            ' unused at the moment of the call.
            fileNO = FreeFile()

            FileOpen(fileNO, FPath, OpenMode.Output)

            ' The order of these twelve PrintLine calls is the file's layout: site fields first,
            ' then designer fields. Each PrintLine ends with a line break, so a field takes
            ' exactly one line only when its text contains no line break.
            PrintLine(fileNO, Text工事名称.Text)
            PrintLine(fileNO, Text工事場所.Text)
            PrintLine(fileNO, Text提出年月日.Text)
            PrintLine(fileNO, Text設計郵便.Text)
            PrintLine(fileNO, Text設計住所１.Text)
            PrintLine(fileNO, Text設計住所２.Text)
            PrintLine(fileNO, Text設計事登録.Text)
            PrintLine(fileNO, Text設計事名１.Text)
            PrintLine(fileNO, Text設計事名２.Text)
            PrintLine(fileNO, Text設計資格.Text)
            PrintLine(fileNO, Text設計氏名.Text)
            PrintLine(fileNO, Text設計電話.Text)

            ' The file is closed here, so its contents are written out before the caller's Shell
            ' starts the other program.
            FileClose(fileNO)

        End If
    End Sub

End Class
