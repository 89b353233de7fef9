' Loads a file dropped onto the drop panel. It accepts exactly one file and picks a branch by its
' extension. For the kkbn format, it keeps a hidden companion file that records the host name,
' date and time. HAYAIMONOGATI and KanriPCname record whether this instance owns such a companion
' and where it is, so that companion can be deleted before another file takes its place. After
' those checks it resets the view, calls FileNew and the matching reader, splits the path into
' DATADRIVE and FileName, and re-enables the menus. The file also flags CadData rows in 通し柱胴差 and
' rebuilds several string fields from two-digit codes in Pswhenkan.
Imports System.IO
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub Panelドラッグドロップ_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panelドラッグドロップ.DragDrop


        Dim ChkFileName As String = ""
        Dim strTempFilePath As String
        Dim YomikomiFileName0 As String = ""
        ' The list is cleared so that Items(0) refers to this drop only; the path is read from it
        ' again after the readers run.
        ListBox1.Items.Clear()
        Dim filePath() As String

        '変数（配列）に、ファイル名を取得します。
        filePath = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

        '取得したファイル名を、ListBox へ設定します。
        ListBox1.Items.AddRange(filePath)
        '未だ、起動していない時は、ここからスタート
        If ListBox1.Items.Count = 0 Then
            Exit Sub
        ElseIf ListBox1.Items.Count > 1 Then
            ' A multi-file drop is refused before any state is touched, so the file already loaded
            ' stays as it was.
            MessageBox.Show("ファイルが複数のため、読み込みできません。", _
                            "注意", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            strTempFilePath = ListBox1.Items(0).ToString
            ' The extension test is case-insensitive, so "PLAN.KKBN" takes this branch too.
            If LCase(Microsoft.VisualBasic.Right(strTempFilePath, 4)) = "kkbn" Then

                ' Builds the companion path by replacing the last four characters, so C:\w\a.kkbn
                ' becomes C:\w\a.$kbn.
                YomikomiFileName = Microsoft.VisualBasic.Left(strTempFilePath, Len(strTempFilePath) - 4)
                YomikomiFileName = YomikomiFileName & "$kbn"
                'タイトルファイル作成
                YomikomiFileName0 = Dir(YomikomiFileName, FileAttribute.Hidden)
                ' Date and time come from one DateTime value, so the two lines written below
                ' describe the same moment.
                Dim dtaa As DateTime = DateTime.Now
                KIdoDate = dtaa.ToLongDateString
                KidoTime = dtaa.ToLongTimeString
                ' An empty Dir result means no companion exists, so this instance creates one and
                ' takes ownership.
                If YomikomiFileName0 = "" Then
                    '                        最終管理者ファイルを消す
                    If HAYAIMONOGATI = True Then
                        ' Any companion held for a previously loaded file is removed before a new
                        ' one is claimed.
                        ChkFileName = Dir(KanriPCname, FileAttribute.Hidden)
                        If ChkFileName <> "" Then
                            SetAttr(KanriPCname, FileAttribute.Normal)
                            File.Delete(KanriPCname)
                        End If
                    End If
                    ' The companion holds three lines in order: Hostname, the long date and the
                    ' long time.
                    FileOpen(1, YomikomiFileName, OpenMode.Output)
                    PrintLine(1, Hostname)
                    PrintLine(1, KIdoDate)
                    PrintLine(1, KidoTime)
                    FileClose(1)
                    ' The file is hidden, which is why every Dir lookup on a companion passes
                    ' FileAttribute.Hidden.
                    SetAttr(YomikomiFileName, FileAttribute.Hidden)
                    HAYAIMONOGATI = True
                    KanriPCname = YomikomiFileName
                Else
                    ' The flag is reset so that only 優先権 can set it; when it comes back True the
                    ' form closes and nothing is loaded.
                    YusenkenChk = False
                    優先権()
                    If YusenkenChk = True Then
                        Call Me.Close()
                        Exit Sub
                    End If
                    ' When the host matches, loading is allowed only after two Yes answers, and
                    ' both prompts default to No.
                    If Hostname = ZZ(0) Then
                        If MessageBox.Show("既に、このＰＣで、開いています。" & vbCr & vbCr & _
                                            "もし、先回不具合が有り、このＰＣで開いていない場合でも" & vbCr & _
                                            "表示される場合は、強制的に読み込むことができます。" & vbCr & vbCr & _
                                            "読み込みしますか？" & vbCr, _
                                       "確認", _
                                       MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question, _
                                       MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Exit Sub
                        If MessageBox.Show("選択したファイルを、強制的に読み込みますか？" & vbCr, _
                                       "確認", _
                                       MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question, _
                                       MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Exit Sub
                        ' The held companion is not deleted when it is the one being reopened,
                        ' because that would remove the companion just accepted.
                        If HAYAIMONOGATI AndAlso KanriPCname <> YomikomiFileName Then
                            ChkFileName = Dir(KanriPCname, FileAttribute.Hidden)
                            If ChkFileName <> "" Then
                                SetAttr(KanriPCname, FileAttribute.Normal)
                                File.Delete(KanriPCname)
                            End If
                        End If
                        ' Ownership is taken without rewriting the companion, so its recorded
                        ' host, date and time stay as they were.
                        HAYAIMONOGATI = True
                        KanriPCname = YomikomiFileName
                    Else
                        ' A different host gets read-only access: HAYAIMONOGATI is set to False,
                        ' so this instance never deletes that host's companion, while KanriPCname
                        ' still records its path.
                        If Hostname <> ZZ(0) Then
                            If MessageBox.Show("既に、" & ZZ(0) & "で、開いています。" & _
                        vbCr & vbCr & _
                        "読込専用で、開きますか？" & vbCr & _
                        "保存はできません。", _
                        "情報", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then Exit Sub
                            If HAYAIMONOGATI AndAlso KanriPCname <> YomikomiFileName Then
                                ChkFileName = Dir(KanriPCname, FileAttribute.Hidden)
                                If ChkFileName <> "" Then
                                    SetAttr(KanriPCname, FileAttribute.Normal)
                                    File.Delete(KanriPCname)
                                End If
                            End If
                            HAYAIMONOGATI = False
                            KanriPCname = YomikomiFileName
                        End If
                    End If
                End If
            ElseIf LCase(Microsoft.VisualBasic.Right(strTempFilePath, 3)) = "kkb" Then
            ElseIf LCase(Microsoft.VisualBasic.Right(strTempFilePath, 3)) = "taw" Then
            ElseIf LCase(Microsoft.VisualBasic.Right(strTempFilePath, 3)) = "ta3" Then

            ElseIf LCase(Microsoft.VisualBasic.Right(strTempFilePath, 4)) = "ta5n" Then
            Else
                ' An unknown extension is rejected before FileNew runs, so the current drawing
                ' survives.
                MessageBox.Show("読込可能なファイルではありません。", _
                 "注意", _
                 MessageBoxButtons.OK, _
                 MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Only the other formats, opened without a lock, release the one held, as in 読込操作.
            If LCase(Microsoft.VisualBasic.Right(strTempFilePath, 4)) <> "kkbn" Then
            If HAYAIMONOGATI = True Then
                '                        最終管理者ファイルを消す
                ChkFileName = Dir(KanriPCname, FileAttribute.Hidden)
                If ChkFileName <> "" Then
                    SetAttr(KanriPCname, FileAttribute.Normal)
                    File.Delete(KanriPCname)
                End If
            End If
            ' For these formats no companion path remains, so a later load finds nothing of this
            ' instance's to delete.
            HAYAIMONOGATI = False
            KanriPCname = ""
            YomikomiFileName = ""
            End If
        End If
        ' The scale is linear in HyojunBairitu; for example, 100 gives 100 × 0.005 + 0.023 =
        ' 0.523.
        scaleFactor = HyojunBairitu * 0.005 + 0.023

        GentenX = 0
        GentenY = 0
        ToolStrip概要.Checked = False
        ToolStrip１階.Checked = False
        ToolStrip２階.Checked = False
        ToolStrip３階.Checked = False
        ToolStrip計算結果.Checked = False
        ToolStripＸ方向軸組.Checked = False
        ToolStripＹ方向軸組.Checked = False
        ToolStrip斜め軸組.Checked = False

        ' GamenHyojiChk is True only while FileNew runs.
        GamenHyojiChk = True
        '//////////////初期化ル－チン
        Call FileNew()
        GamenHyojiChk = False
        '//////////////ファイルスタート
        FileName = ""
        ' Timer2 stays off through FileNew and the reader, and is switched on again from
        ' JidoHozonChk afterwards.
        Timer2.Enabled = False
        FileChk = 110
        ' Reading is dispatched with the same tests used above. "x.kkbn" cannot fall into the kkb
        ' test, because its last three characters are "kbn". The ta3 and ta5n formats share
        ' data_read3.
        strTempFilePath = ListBox1.Items(0).ToString
        If LCase(Microsoft.VisualBasic.Right(strTempFilePath, 4)) = "kkbn" Then
            Call data_read()
        ElseIf LCase(Microsoft.VisualBasic.Right(strTempFilePath, 3)) = "kkb" Then
            Call data_read()
        ElseIf LCase(Microsoft.VisualBasic.Right(strTempFilePath, 3)) = "taw" Then
            Call data_read2()
        ElseIf LCase(Microsoft.VisualBasic.Right(strTempFilePath, 3)) = "ta3" Then
            Call data_read3()

        ElseIf LCase(Microsoft.VisualBasic.Right(strTempFilePath, 4)) = "ta5n" Then
            Call data_read3()
        End If
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
        TimerHozonChk = False
        HozonTime = 0
        DATADRIVE = ""
        ' Slashes are normalized so the split below sees one separator, while RirekiName keeps the
        ' path as it was dropped.
        strTempFilePath = Replace(ListBox1.Items(0).ToString, "/", "\")
        RirekiName = ListBox1.Items(0).ToString()
        ' Moves everything up to the last backslash into DATADRIVE, and the remainder becomes
        ' FileName. For example, C:\a\b.kkbn gives DATADRIVE C:\a and FileName b.kkbn.
        For j As Integer = 0 To Len(strTempFilePath)
            If InStr(strTempFilePath, "\") > 0 Then
                DATADRIVE = DATADRIVE & Microsoft.VisualBasic.Left(strTempFilePath, InStr(strTempFilePath, "\"))
                strTempFilePath = Microsoft.VisualBasic.Mid(strTempFilePath, InStr(strTempFilePath, "\") + 1)
            Else
                Exit For
            End If
        Next j
        ' Drops the trailing backslash. This needs at least one backslash or "/" in the path,
        ' because Left raises an error on a negative length.
        DATADRIVE = Microsoft.VisualBasic.Left(DATADRIVE, Len(DATADRIVE) - 1)
        FileName = strTempFilePath
        読込リスト作成()
        履歴リスト読込()
        ' The title shows Komoku(0) or the file name, depending on FormNameChk.
        If FormNameChk = False Then
            Me.Text = "壁Ｃｈｅｃｋ５　　　" & Komoku(0)
        Else
            Me.Text = "壁Ｃｈｅｃｋ５　　　" & FileName
        End If

        ファイルToolStripMenuItem.Enabled = True
        ' The history menu is enabled only when KOJIFOLDACount is positive; otherwise it keeps its
        ' previous state.
        If KOJIFOLDACount > 0 Then 読込履歴ToolStripMenuItem.Enabled = True
        ツールToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True
        ' The drop panel is hidden only after the other controls are enabled, and focus then moves
        ' to the 設計概要 panel.
        Me.Panelドラッグドロップ.Visible = False
        Me.Panel設計概要.Focus()

    End Sub

    Private Sub Panelドラッグドロップ_DragEnter(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DragEventArgs) Handles Panelドラッグドロップ.DragEnter
        'ファイルかフォルダがドラッグされた場合はコピーの動作をする
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            ' Only file drops get the Copy effect; with None, other data cannot be dropped onto
            ' the panel.
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub Panelドラッグドロップ_MouseMove(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panelドラッグドロップ.MouseMove
    End Sub

    ''' <summary>
    ''' Clears mouseDownPoint so that no earlier press position carries over.
    ''' </summary>
    Private Sub Panelドラッグドロップ_MouseUp(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panelドラッグドロップ.MouseUp
        'マウスボタンが放されたときは、何もしない
        mouseDownPoint = System.Drawing.Point.Empty
    End Sub
    ''' <summary>
    ''' Runs only when TaiSinTokyu is 2 or more. For each row with code 8, it clears columns 9 and
    ''' 10 and then scans every row with code 9. A match is a point within ±SakuzuGosa in both X
    ''' (column 1) and Y (column 2). A match with column 8 equal to 1 sets column 9, and one with
    ''' column 8 equal to 2 sets column 10.
    ''' </summary>
    Private Sub 通し柱胴差()
        If TaiSinTokyu >= 2 Then
            Dim i As Integer
            Dim n As Integer
            For i = 1 To LineCount
                ' Example: with SakuzuGosa 5, a code-8 row at (100, 200) and a code-9 row at (103,
                ' 198) whose column 8 is 2 give column 10 = 1 and then column 11 = 2.
                If CadData(i, 0) = 8 Then
                    CadData(i, 9) = 0
                    CadData(i, 10) = 0
                    For n = 1 To LineCount
                        If CadData(n, 0) = 9 Then
                            If CadData(n, 8) = 1 And _
                           CadData(n, 1) >= CadData(i, 1) - SakuzuGosa And _
                           CadData(n, 1) <= CadData(i, 1) + SakuzuGosa And _
                           CadData(n, 2) >= CadData(i, 2) - SakuzuGosa And _
                           CadData(n, 2) <= CadData(i, 2) + SakuzuGosa Then
                                CadData(i, 9) = 1
                            ElseIf CadData(n, 8) = 2 And _
                           CadData(n, 1) >= CadData(i, 1) - SakuzuGosa And _
                           CadData(n, 1) <= CadData(i, 1) + SakuzuGosa And _
                           CadData(n, 2) >= CadData(i, 2) - SakuzuGosa And _
                           CadData(n, 2) <= CadData(i, 2) + SakuzuGosa Then
                                CadData(i, 10) = 1
                            End If
                        End If
                    Next n
                    ' A column 11 value above 30 is kept, but columns 9 and 10 have still been
                    ' refreshed by this point.
                    If CadData(i, 11) > 30 Then Continue For
                    ' Column 11 becomes 1 when both flags are set, 2 when only column 10 is set,
                    ' and is otherwise left unchanged.
                    If CadData(i, 9) = 1 And _
                       CadData(i, 10) = 1 Then
                        CadData(i, 11) = 1
                    ElseIf CadData(i, 10) = 1 Then
                        CadData(i, 11) = 2
                    End If
                End If
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Each field is read as consecutive two-character pairs, and each pair is converted to a
    ''' number and passed to ChrW, so a four-digit input yields two characters. Pairs can therefore
    ''' only give character codes 0 to 99. Fields are replaced in place, so a second call would
    ''' convert text that has already been converted.
    ''' </summary>
    Private Sub Pswhenkan()

        Dim j As Integer
        Dim abc As String
        abc = abcKbPw
        abcKbPw = ""
        For j = 1 To Len(abc) Step 2
            abcKbPw = abcKbPw & ChrW(Mid(abc, j, 2))
        Next j
        abc = abdKbPw
        abdKbPw = ""
        For j = 1 To Len(abc) Step 2
            abdKbPw = abdKbPw & ChrW(Mid(abc, j, 2))
        Next j
        abc = SaTpmB
        SaTpmB = ""
        For j = 1 To Len(abc) Step 2
            SaTpmB = SaTpmB & ChrW(Mid(abc, j, 2))
        Next j
        ' Val parses the converted text up to its first non-numeric character and gives 0 if there
        ' is none.
        SaTpmA = Val(SaTpmB)
        abc = RbcKbPw
        RbcKbPw = ""
        For j = 1 To Len(abc) Step 2
            RbcKbPw = RbcKbPw & ChrW(Mid(abc, j, 2))
        Next j
        abc = RbdKbPw
        RbdKbPw = ""
        For j = 1 To Len(abc) Step 2
            RbdKbPw = RbdKbPw & ChrW(Mid(abc, j, 2))
        Next j
        abc = RaTpmB
        RaTpmB = ""
        For j = 1 To Len(abc) Step 2
            RaTpmB = RaTpmB & ChrW(Mid(abc, j, 2))
        Next j
        ' RaTpmA is derived the same way as SaTpmA, but from RaTpmB.
        RaTpmA = Val(RaTpmB)
        abc = GtcMeX
        GtcMeX = ""
        For j = 1 To Len(abc) Step 2
            GtcMeX = GtcMeX & ChrW(Mid(abc, j, 2))
        Next j
        ' GtcMeW is derived with Val in the same way.
        GtcMeW = Val(GtcMeX)

        abc = abgKbPw
        abgKbPw = ""
        For j = 1 To Len(abc) Step 2
            abgKbPw = abgKbPw & ChrW(Mid(abc, j, 2))
        Next j
        abc = abfKbPw
        abfKbPw = ""
        For j = 1 To Len(abc) Step 2
            abfKbPw = abfKbPw & ChrW(Mid(abc, j, 2))
        Next j
        abc = abeKbPw
        abeKbPw = ""
        For j = 1 To Len(abc) Step 2
            abeKbPw = abeKbPw & ChrW(Mid(abc, j, 2))
        Next j

    End Sub

End Class
