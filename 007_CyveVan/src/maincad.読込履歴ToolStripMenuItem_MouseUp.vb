' Loads a drawing chosen from the twenty load-history menu entries, and also holds several small
' form handlers: owner-drawing a list item, saving default heights, cycling floor display modes,
' and moving focus between text boxes with the arrow and Enter keys. A left click checks that the
' history path exists and drops the entry if it does not. For "kkbn" files it manages a hidden
' companion "$kbn" file that records the host name, date and time. It then resets the drawing
' through FileNew and calls the reader that matches the file extension. A right click removes the
' entry after confirmation. Both paths compact KOJIFOLDA and KOJIFOLDACount and then call 履歴リスト読込
' to rebuild the menu.
Imports Microsoft.VisualBasic.VBMath
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared handler for all twenty history entries. Each entry's Tag holds its 1-based position
    ''' in KOJIFOLDA, so sender is read late-bound through Tag rather than by checking which item
    ''' raised the event.
    ''' </summary>
    Private Sub 読込履歴ToolStripMenuItem_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles 読込履歴01ToolStripMenuItem.MouseUp, 読込履歴02ToolStripMenuItem.MouseUp, 読込履歴03ToolStripMenuItem.MouseUp, 読込履歴04ToolStripMenuItem.MouseUp, 読込履歴05ToolStripMenuItem.MouseUp, 読込履歴06ToolStripMenuItem.MouseUp, 読込履歴07ToolStripMenuItem.MouseUp, 読込履歴08ToolStripMenuItem.MouseUp, 読込履歴09ToolStripMenuItem.MouseUp, 読込履歴10ToolStripMenuItem.MouseUp, 読込履歴11ToolStripMenuItem.MouseUp, 読込履歴12ToolStripMenuItem.MouseUp, 読込履歴13ToolStripMenuItem.MouseUp, 読込履歴14ToolStripMenuItem.MouseUp, 読込履歴15ToolStripMenuItem.MouseUp, 読込履歴16ToolStripMenuItem.MouseUp, 読込履歴17ToolStripMenuItem.MouseUp, 読込履歴18ToolStripMenuItem.MouseUp, 読込履歴19ToolStripMenuItem.MouseUp, 読込履歴20ToolStripMenuItem.MouseUp
        Dim R_TMP As String = ""
        Dim KEY As String = ""
        Dim kanriname As String = ""
        ' Scratch buffer of twenty slots, used to pack the non-blank KOJIFOLDA entries to the
        ' front while keeping their order.
        Dim TMP(19) As String
        Dim m1 As Integer
        Dim m2 As Integer
        Dim NowDate As DateTime
        ' Cleared so that slots not filled during compaction hold "" rather than Nothing.
        For m1 = 0 To 19
            TMP(m1) = ""
        Next
        Select Case e.Button
            Case MouseButtons.Left
                If HozonCHK = True Then
                    If MessageBox.Show("保存されていないＤＡＴＡが有ります。" & vbCr & vbCr & "続けますか？", "確　認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
                ' The Tag is converted to a zero-based index. For example, Tag "3" gives m1 = 3,
                ' and the path is read from KOJIFOLDA(2).
                m1 = Val(sender.tag)
                R_TMP = Trim(KOJIFOLDA(m1 - 1))
                ' RirekiName keeps the chosen path because m1 and R_TMP are reused later. The path
                ' is read back from RirekiName for the extension checks and for the folder/name
                ' split.
                RirekiName = R_TMP
                ' Dir returns "" when no file matches the path, so this works as the existence
                ' test.
                kanriname = Dir(R_TMP)
                If kanriname = "" Then
                    If MessageBox.Show("読込予定のファイルが、存在していません。" & vbCr & vbCr & _
                                       "この内容を削除しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                        Exit Sub
                    End If

                    ' The missing entry is blanked and the list is repacked. For example, {A,B,C}
                    ' with B missing becomes TMP = {A,C} and m2 = 2, so KOJIFOLDACount becomes 2
                    ' and KOJIFOLDA becomes {A,C,"",...}.
                    KOJIFOLDA(m1 - 1) = ""
                    m2 = 0
                    For m1 = 0 To 19
                        If KOJIFOLDA(m1) <> "" Then
                            TMP(m2) = KOJIFOLDA(m1)
                            m2 = m2 + 1
                            ' m2 cannot pass the twenty-slot capacity of TMP.
                            If m2 = 20 Then Exit For
                        End If
                    Next
                    ' When no entries remain, the history file 読込記録.dat under KihonFolder is
                    ' deleted if it exists, and the list is zeroed.
                    If m2 = 0 Then
                        kanriname = Dir(KihonFolder & "\読込記録.dat")
                        If kanriname <> "" Then
                            ' Both branches delete the same file. HozonHenkoChk2 only selects
                            ' which call is used.
                            If HozonHenkoChk2 = True Then
                                System.IO.File.Delete(KihonFolder & "\読込記録.dat")
                            Else
                                Kill(KihonFolder & "\読込記録.dat")
                            End If
                        End If
                        For m1 = 0 To 19
                            KOJIFOLDA(m1) = ""
                        Next
                        KOJIFOLDACount = 0
                    Else
                        ' Otherwise KOJIFOLDA is wiped and rewritten from TMP, so the non-blank
                        ' entries sit in slots 0 to KOJIFOLDACount-1 with no gaps.
                        KOJIFOLDACount = m2
                        For m1 = 0 To 19
                            KOJIFOLDA(m1) = ""
                        Next
                        For m1 = 0 To KOJIFOLDACount - 1
                            KOJIFOLDA(m1) = TMP(m1)
                        Next
                    End If
                    '  上記以下を共通関数化　20160424
                    履歴リスト読込()
                    ' The missing-file path ends here without loading anything; only the menu has
                    ' been rebuilt.
                    Exit Sub
                End If
                If HozonCHK = True Then 'データの保存がされておらず編集中のＣＡＤＩＮを変更する場合
                    If MessageBox.Show("保存されていないＤＡＴＡが有ります。" & vbCr & vbCr & "続けますか？", "確　認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                通り芯編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                印刷ToolStripMenuItem.Enabled = False
                ツールToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False

                ' From here on the main input controls are disabled while the file is handled.
                ' Every cancel branch below turns this same set back on before it exits.
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip1.Enabled = False
                main_bord.Enabled = False

                TabControl1.Enabled = False
                R_TMP = RirekiName
                ' "kkbn" files get companion-file handling. The companion name replaces the last
                ' four characters with "$kbn", so "D:\w\p.kkbn" becomes "D:\w\p.$kbn". The
                ' comparison is lowercased, so "KKBN" also matches.
                If LCase(Microsoft.VisualBasic.Right(R_TMP, 4)) = "kkbn" Then
                    YomikomiFileName = Microsoft.VisualBasic.Left(R_TMP, Len(R_TMP) - 4)
                    YomikomiFileName = YomikomiFileName & "$kbn"
                    ' The Hidden attribute is passed so that Dir can find the companion file,
                    ' which this code itself marks hidden.
                    KEY = Dir(YomikomiFileName, FileAttribute.Hidden)
                    ' Now is read once, so the stored date and time strings describe the same
                    ' moment.
                    NowDate = Now
                    KIdoDate = NowDate.ToLongDateString()
                    KidoTime = NowDate.ToLongTimeString()
                    ' No companion exists, so this instance creates one and records KanriPCname as
                    ' the companion it now holds.
                    If KEY = "" Then 'なかった時
                        ' When HAYAIMONOGATI is True, the companion named by KanriPCname is made
                        ' Normal and deleted before the new one is written. This means at most one
                        ' companion written by this instance is left on disk.
                        If HAYAIMONOGATI = True Then
                            kanriname = Dir(KanriPCname, FileAttribute.Hidden)
                            If kanriname <> "" Then
                                SetAttr(KanriPCname, FileAttribute.Normal)
                                System.IO.File.Delete(KanriPCname)
                            End If
                        End If
                        ' The companion holds exactly three lines, in this order: Hostname, the
                        ' long date and the long time. It is written through file number 1 and
                        ' closed before being hidden.
                        FileOpen(1, YomikomiFileName, OpenMode.Output)
                        PrintLine(1, Hostname)
                        PrintLine(1, KIdoDate)
                        PrintLine(1, KidoTime)
                        FileClose(1)
                        SetAttr(YomikomiFileName, FileAttribute.Hidden)
                        ' The True value marks KanriPCname as a companion this instance created.
                        ' The deletion steps for HAYAIMONOGATI rely on this flag.
                        HAYAIMONOGATI = True
                        KanriPCname = YomikomiFileName
                    Else

                        ' YusenkenChk is reset before 優先権() is called. A True value afterwards
                        ' closes the form and abandons the load.
                        YusenkenChk = False
                        優先権() ' 優先権を確認　　
                        If YusenkenChk = True Then
                            Me.Close()
                            Exit Sub
                        End If
                        ' When Hostname equals ZZ(0), two confirmations, both defaulting to No,
                        ' are needed to force the load. Declining either one restores the controls
                        ' and exits.
                        If Hostname = ZZ(0) Then
                            If MessageBox.Show("既に、このＰＣで、開いています。" & vbCr & vbCr & _
                                               "もし、先回不具合が有り、このＰＣで開いていない場合でも" & vbCr & _
                                               "表示される場合は、強制的に読み込むことができます。" & vbCr & vbCr & _
                                               "読み込みしますか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                                If MessageBox.Show("選択したファイルを、強制的に読み込みますか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                                    ' When forcing the load, any other companion still held is
                                    ' deleted. The existing companion for this file is kept and
                                    ' taken over by setting HAYAIMONOGATI to True.
                                    If HAYAIMONOGATI AndAlso KanriPCname <> YomikomiFileName Then
                                        kanriname = Dir(KanriPCname, FileAttribute.Hidden)
                                        If kanriname <> "" Then
                                            SetAttr(KanriPCname, FileAttribute.Normal)
                                            System.IO.File.Delete(KanriPCname)
                                        End If
                                    End If
                                    HAYAIMONOGATI = True
                                    KanriPCname = YomikomiFileName
                                Else
                                    ファイルToolStripMenuItem.Enabled = True
                                    読込履歴ToolStripMenuItem.Enabled = True
                                    編集ToolStripMenuItem.Enabled = True
                                    通り芯編集ToolStripMenuItem.Enabled = True
                                    表示ToolStripMenuItem.Enabled = True
                                    印刷ToolStripMenuItem.Enabled = True
                                    ツールToolStripMenuItem.Enabled = True
                                    環境設定ToolStripMenuItem.Enabled = True
                                    ヘルプToolStripMenuItem.Enabled = True

                                    GroupBox1.Enabled = True
                                    GroupBox2.Enabled = True
                                    ToolStrip1.Enabled = True
                                    main_bord.Enabled = True

                                    TabControl1.Enabled = True
                                    Exit Sub

                                End If
                            Else
                                ファイルToolStripMenuItem.Enabled = True
                                読込履歴ToolStripMenuItem.Enabled = True
                                編集ToolStripMenuItem.Enabled = True
                                通り芯編集ToolStripMenuItem.Enabled = True
                                表示ToolStripMenuItem.Enabled = True
                                印刷ToolStripMenuItem.Enabled = True
                                ツールToolStripMenuItem.Enabled = True
                                環境設定ToolStripMenuItem.Enabled = True
                                ヘルプToolStripMenuItem.Enabled = True

                                GroupBox1.Enabled = True
                                GroupBox2.Enabled = True
                                ToolStrip1.Enabled = True
                                main_bord.Enabled = True

                                TabControl1.Enabled = True
                                Exit Sub
                            End If
                        ElseIf Hostname <> ZZ(0) Then
                            If MessageBox.Show("既に、" & ZZ(0) & "で、開いています。" & vbCr & vbCr & _
                                               "読込専用で、開きますか？" & vbCr & "保存はできません。", "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                                If HAYAIMONOGATI AndAlso KanriPCname <> YomikomiFileName Then
                                    kanriname = Dir(KanriPCname, FileAttribute.Hidden)
                                    If kanriname <> "" Then
                                        SetAttr(KanriPCname, FileAttribute.Normal)
                                        System.IO.File.Delete(KanriPCname)
                                    End If
                                End If
                                ' HAYAIMONOGATI is set to False, so the companion that this
                                ' instance did not write is never deleted by the deletion steps
                                ' that check the flag. KanriPCname still records its path.
                                HAYAIMONOGATI = False
                                KanriPCname = YomikomiFileName
                            Else
                                ファイルToolStripMenuItem.Enabled = True
                                読込履歴ToolStripMenuItem.Enabled = True
                                編集ToolStripMenuItem.Enabled = True
                                通り芯編集ToolStripMenuItem.Enabled = True
                                表示ToolStripMenuItem.Enabled = True
                                印刷ToolStripMenuItem.Enabled = True
                                ツールToolStripMenuItem.Enabled = True
                                環境設定ToolStripMenuItem.Enabled = True
                                ヘルプToolStripMenuItem.Enabled = True

                                GroupBox1.Enabled = True
                                GroupBox2.Enabled = True
                                ToolStrip1.Enabled = True
                                main_bord.Enabled = True

                                TabControl1.Enabled = True
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    ' Only the extensions kkb, taw, ta3 and ta5n pass through; their branches are
                    ' intentionally empty. Any other extension shows a warning, restores the
                    ' controls and exits.
                    If LCase(Microsoft.VisualBasic.Right(R_TMP, 3)) = "kkb" Then
                    ElseIf LCase(Microsoft.VisualBasic.Right(R_TMP, 3)) = "taw" Then
                    ElseIf LCase(Microsoft.VisualBasic.Right(R_TMP, 3)) = "ta3" Then
                    ElseIf LCase(Microsoft.VisualBasic.Right(R_TMP, 4)) = "ta5n" Then
                    Else
                        MessageBox.Show("読込可能なファイルではありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ファイルToolStripMenuItem.Enabled = True
                        読込履歴ToolStripMenuItem.Enabled = True
                        編集ToolStripMenuItem.Enabled = True
                        通り芯編集ToolStripMenuItem.Enabled = True
                        表示ToolStripMenuItem.Enabled = True
                        印刷ToolStripMenuItem.Enabled = True
                        ツールToolStripMenuItem.Enabled = True
                        環境設定ToolStripMenuItem.Enabled = True
                        ヘルプToolStripMenuItem.Enabled = True

                        GroupBox1.Enabled = True
                        GroupBox2.Enabled = True
                        ToolStrip1.Enabled = True
                        main_bord.Enabled = True

                        TabControl1.Enabled = True
                        Exit Sub
                    End If
                    ' Formats other than kkbn keep no companion. Any companion still held is
                    ' released, and KanriPCname and YomikomiFileName are cleared.
                    If HAYAIMONOGATI = True Then 'フラグが設定されている場合
                        kanriname = Dir(KanriPCname, FileAttribute.Hidden)
                        If kanriname <> "" Then
                            SetAttr(KanriPCname, FileAttribute.Normal)
                            System.IO.File.Delete(KanriPCname)
                        End If
                    End If
                    HAYAIMONOGATI = False
                    KanriPCname = ""
                    YomikomiFileName = ""
                End If
                ' The scale is derived from HyojunBairitu. For example, 100 gives 100 * 0.005 +
                ' 0.023 = 0.523. The origin is reset to 0,0 before the reload.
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
                ' GamenHyojiChk is True only while FileNew() runs and is cleared as soon as it
                ' returns.
                GamenHyojiChk = True
                FileNew()
                GamenHyojiChk = False
                FileName = ""
                ' Timer2 is stopped before the read and restarted after it only when JidoHozonChk
                ' is set.
                Timer2.Enabled = False
                FileChk = 111 '読込の必要メニューを使用不能に
                R_TMP = RirekiName
                ' Reader dispatch: kkbn and kkb use data_read, taw uses data_read2, and ta3 and
                ' ta5n use data_read3. The four-character suffixes are tested first. The earlier
                ' checks ensure that one of the branches matches.
                Select Case LCase(Microsoft.VisualBasic.Right(R_TMP, 4))
                    Case "kkbn"
                        data_read()
                    Case "ta5n"
                        data_read3()
                    Case Else
                        Select Case LCase(Microsoft.VisualBasic.Right(R_TMP, 3))
                            Case "kkb"
                                data_read()
                            Case "taw"
                                data_read2()
                            Case "ta3"
                                data_read3()
                        End Select
                End Select
                If JidoHozonChk = True Then
                    Timer2.Enabled = True '自動保存 20110621
                Else
                    Timer2.Enabled = False  '自動保存 2011.01.11
                End If
                ' The save-timer flag and the elapsed counter start from zero for the newly loaded
                ' file.
                TimerHozonChk = False
                HozonTime = 0
                DATADRIVE = ""
                ' Forward slashes are normalized so that "\" is the only separator the split has
                ' to find.
                R_TMP = Replace(RirekiName, "/", "\")
                ' The path is split at each "\" or "/". For example, "C:\a\b\x.kkb" gives
                ' DATADRIVE "C:\a\b" and FileName "x.kkb".
                For m1 = 0 To Len(R_TMP)
                    ' Each pass moves one leading segment, with its "\", from R_TMP into
                    ' DATADRIVE. The loop stops when no separator remains. Because every pass
                    ' removes at least one character, the Len bound is never the limit.
                    If InStr(R_TMP, "\") > 0 Then
                        DATADRIVE = DATADRIVE & Microsoft.VisualBasic.Left(R_TMP, InStr(R_TMP, "\"))
                        R_TMP = Mid(R_TMP, InStr(R_TMP, "\") + 1)
                    Else
                        Exit For
                    End If
                Next
                ' Drops the separator added by the last pass.
                DATADRIVE = Microsoft.VisualBasic.Left(DATADRIVE, Len(DATADRIVE) - 1)
                FileName = R_TMP
                読込リスト作成()
                履歴リスト読込()
                ' The title uses Komoku(0) or the file name, depending on FormNameChk.
                If FormNameChk = False Then
                    Me.Text = "壁Ｃｈｅｃｋ５　　　" & Komoku(0)
                Else
                    Me.Text = "壁Ｃｈｅｃｋ５　　　" & FileName
                End If
                ファイルToolStripMenuItem.Enabled = True
                ' The history menu is turned back on only when it still has entries.
                If KOJIFOLDACount > 0 Then
                    読込履歴ToolStripMenuItem.Enabled = True
                End If
                ツールToolStripMenuItem.Enabled = True
                環境設定ToolStripMenuItem.Enabled = True
                ヘルプToolStripMenuItem.Enabled = True

                GroupBox1.Enabled = True
                GroupBox2.Enabled = True
                ToolStrip1.Enabled = True
                main_bord.Enabled = True

                TabControl1.Enabled = True
                Panel設計概要.Focus()
                Exit Sub
            ' A right click removes the entry without checking whether its file exists.
            Case MouseButtons.Right
                '  マウスの右クリックのときの処理
                m1 = Val(sender.tag) - 1
                ' TopMost is raised only while the confirmation is shown and is lowered on both
                ' answers.
                Me.TopMost = True
                If MessageBox.Show(Me, "選択読込履歴を削除します。" & vbCr & vbCr & "よろしいですか？", "確認", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                    Me.TopMost = False
                    Exit Sub
                End If
                Me.TopMost = False
                ' The list is compacted the same way as for a missing file. Here, however,
                ' 読込記録.dat is not deleted even when no entries are left.
                KOJIFOLDA(m1) = ""
                m2 = 0
                For m1 = 0 To 19
                    If KOJIFOLDA(m1) <> "" Then
                        TMP(m2) = KOJIFOLDA(m1)
                        m2 = m2 + 1
                        If m2 = 20 Then Exit For
                    End If
                Next
                KOJIFOLDACount = m2
                For m1 = 0 To 19
                    KOJIFOLDA(m1) = ""
                Next
                For m1 = 0 To KOJIFOLDACount - 1
                    KOJIFOLDA(m1) = TMP(m1)
                Next
                履歴リスト読込()
        End Select
    End Sub

    ''' <summary>
    ''' Owner-draws each room-name entry in the item's own ForeColor, with the standard background
    ''' and focus rectangle. The Index check skips drawing text when the call carries no item (-1).
    ''' The brush is created per call and disposed here.
    ''' </summary>
    Private Sub List室名一覧_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles List室名一覧.DrawItem
        e.DrawBackground()
        Dim myBrush As System.Drawing.SolidBrush = _
        New SolidBrush(e.ForeColor)
        If e.Index >= 0 Then
            e.Graphics.DrawString( _
                CStr(List室名一覧.Items(e.Index)), _
                e.Font, myBrush, New RectangleF(e.Bounds.X, e.Bounds.Y, _
                e.Bounds.Width, e.Bounds.Height))
        End If
        myBrush.Dispose()
        e.DrawFocusRectangle()
    End Sub

    ''' <summary>
    ''' Only a Yes answer continues. The twelve height boxes are saved as defaults in KankyoSettei
    ''' and also applied at once to KakuSunpo.
    ''' </summary>
    Private Sub Button各高さ設定_Click(sender As Object, e As System.EventArgs) Handles Button各高さ設定.Click
        If MessageBox.Show("左記に記入された高さを、" & vbCr & _
                            "デフォルトとして、設定します。" & vbCr & vbCr & "よろしいですか？", "確認", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
        Else
            Exit Sub
        End If
        ' The mapping is KankyoSettei(210 + row * 4 + column) and KakuSunpo(row, column). Text1xx
        ' is row 0, Text2xx is row 1, Text3xx is row 2, and the column is the last digit. For
        ' example, Text302 goes to KankyoSettei(220) and KakuSunpo(2,2). Val stores 0 for
        ' non-numeric text.
        KankyoSettei(210) = Val(Text100.Text)
        KankyoSettei(211) = Val(Text101.Text)
        KankyoSettei(212) = Val(Text102.Text)
        KankyoSettei(213) = Val(Text103.Text)


        KankyoSettei(214) = Val(Text200.Text)
        KankyoSettei(215) = Val(Text201.Text)
        KankyoSettei(216) = Val(Text202.Text)
        KankyoSettei(217) = Val(Text203.Text)

        KankyoSettei(218) = Val(Text300.Text)
        KankyoSettei(219) = Val(Text301.Text)
        KankyoSettei(220) = Val(Text302.Text)
        KankyoSettei(221) = Val(Text303.Text)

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
        MessageBox.Show("設定しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    ''' <summary>
    ''' The same button serves two modes, chosen by WorkSentakuSyile; other values do nothing. Each
    ''' mode cycles its display flag 0→1→2→0 and redraws. A flag outside 0 to 2 is left unchanged,
    ''' but the screen is still redrawn.
    ''' </summary>
    Private Sub Button床区画表示_Click(sender As Object, e As System.EventArgs) Handles Button床区画表示.Click
        If WorkSentakuSyile = 11 Then
            If YukaKukakuCount > 0 Then
                If YukakukakuHyojiChk = 0 Then
                    YukakukakuHyojiChk = 1
                ElseIf YukakukakuHyojiChk = 1 Then
                    YukakukakuHyojiChk = 2
                ElseIf YukakukakuHyojiChk = 2 Then
                    YukakukakuHyojiChk = 0
                End If
                GamenSaihyoji()
            Else
                MessageBox.Show("床区画が、存在していません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        ElseIf WorkSentakuSyile = 8 Then
            ' When WorkStyle is 33, the floor-stiffness toggle is ignored.
            If WorkStyle = 33 Then
                Exit Sub
            End If
            If YukaGoseiCount > 0 Then
                If YukaGoseiHyojiChk = 0 Then
                    YukaGoseiHyojiChk = 1
                ElseIf YukaGoseiHyojiChk = 1 Then
                    YukaGoseiHyojiChk = 2
                ElseIf YukaGoseiHyojiChk = 2 Then
                    YukaGoseiHyojiChk = 0
                End If
                GamenSaihyoji()
            Else
                MessageBox.Show("床剛性が、存在していません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Arrow keys move focus between the three project fields, and every arrow key is marked
    ''' handled. From Text工事名称, Up and Down go to Text工事場所, and Left and Right go to Text提出年月日.
    ''' </summary>
    Private Sub Text工事名称_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text工事名称.KeyDown
        '　工事名称
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text工事場所.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text提出年月日.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text提出年月日.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text工事場所.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub Text提出年月日_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text提出年月日.KeyDown
        '　提出年月日
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text工事場所.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text工事名称.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text工事名称.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text工事場所.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub Text工事場所_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text工事場所.KeyDown
        '　工事場所
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text工事名称.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text提出年月日.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text提出年月日.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text工事名称.Focus()
                e.Handled = True
        End Select
    End Sub


    ''' <summary>
    ''' Enter moves through the three fields in a loop: 工事名称 → 提出年月日 → 工事場所 → back to 工事名称. Handled
    ''' keeps the Enter character out of the box.
    ''' </summary>
    Private Sub Text工事名称_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text工事名称.KeyPress
        '工事名称
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            Text提出年月日.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text提出年月日_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text提出年月日.KeyPress
        '提出年月日
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            Text工事場所.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text工事場所_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text工事場所.KeyPress
        '工事場所
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            Text工事名称.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Left and Right are consumed without any focus change. Up goes to Text設計電話 and Down goes to
    ''' Text設計住所１, matching the Enter order.
    ''' </summary>
    Private Sub Text設計郵便_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text設計郵便.KeyDown
        '　設計郵便
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計電話.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計住所１.Focus()
                e.Handled = True
        End Select

    End Sub
    Private Sub Text設計郵便_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計郵便.KeyPress
        '　設計郵便
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            Text設計住所１.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Up returns to Text設計郵便 and Down moves on to Text設計住所２. Left and Right are consumed, as in
    ''' the postal-code box.
    ''' </summary>
    Private Sub Text設計住所１_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text設計住所１.KeyDown
        '　設計住所１
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計郵便.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計住所２.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Enter moves on to Text設計住所２, continuing the chain from the postal-code box.
    ''' </summary>
    Private Sub Text設計住所１_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計住所１.KeyPress
        '　設計住所１
        If e.KeyChar = (ChrW(Keys.Enter)) Then
            Text設計住所２.Focus()
            e.Handled = True
        End If
    End Sub

End Class
