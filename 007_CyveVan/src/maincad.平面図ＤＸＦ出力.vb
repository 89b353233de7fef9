' Implements the plan-drawing DXF export for the current floor or for every floor, menu commands
' that delete settings or temporary files and then close the form, and the licence-type check that
' decides whether export is allowed. PasswordCHK19 reduces the stored password to a licence code
' in PTypeChk, where 1 means trial. 平面図ＤＸＦ出力 reads PTypeChk first and, when it is not one of three
' full codes, requires a running helper process for the USB key. The export locks the menus and
' panels, runs the area calculations once, then loops over floors through MMKai, asking for a file
' and calling SaveFileDXF on each pass. Every handler that stops the autosave timer Timer2 turns
' it back on afterwards according to JidoHozonChk.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.IO.File
Imports VB = Microsoft.VisualBasic

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set on each export run from the user's answer about including the wall-ratio calculation,
    ''' and reset to False before that prompt.
    ''' </summary>
    Dim JusokuDxfChk As Boolean
    ''' <summary>
    ''' Default save-dialog name: FileName cut before its first dot, so "A.B.dat" gives "A".
    ''' </summary>
    Dim FileName1 As String
    ''' <summary>
    ''' Reset to 0 at the start of each export; the inline comment there says 0 means no key.
    ''' </summary>
    Dim CkHASP As Object

    ''' <summary>
    ''' Sets PTypeChk to 1 (trial) or to one of three full codes, with WsKtnoJc and XsKtnoGc offset
    ''' from it. If the prefix or suffix tests fail, it exits without touching PTypeChk, so an
    ''' earlier value stays in place.
    ''' </summary>
    Private Sub PasswordCHK19()

        Dim i As Integer
        Dim s, stmpA As String
        Dim sNKYmd As String
        Dim A As String
        Dim B As String

        ' Elements 0 and 3 of Time_PASSWORD1 must agree before anything else is checked; otherwise
        ' the result is trial.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            GoTo SEKKEI_JIKANCHK9999
        End If
        stmpA = ""
        If Microsoft.VisualBasic.Left(PASSWORD1, 5) = abcKbPw Or Microsoft.VisualBasic.Left(PASSWORD1, 5) = RbcKbPw Then
            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
                ' The empty branch accepts the first two suffix kinds; the third kind also needs
                ' Time_PASSWORD1(2) to end with abfKbPw.
                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And Microsoft.VisualBasic.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                Else
                    GoTo SEKKEI_JIKANCHK9999
                End If
                A = ""
                ' Drops the 5-character prefix, then cuts at the first occurrence of the suffix
                ' text found by InStr.
                A = Mid(PASSWORD1, 6)
                If Microsoft.VisualBasic.Right(A, 3) = abdKbPw Then
                    B = Microsoft.VisualBasic.Left(A, InStr(A, abdKbPw) - 1)
                    A = B
                ElseIf Microsoft.VisualBasic.Right(A, 3) = RbdKbPw Then
                    B = Microsoft.VisualBasic.Left(A, InStr(A, RbdKbPw) - 1)
                    A = B
                ElseIf Microsoft.VisualBasic.Right(A, 3) = abeKbPw Then
                    B = Microsoft.VisualBasic.Left(A, InStr(A, abeKbPw) - 1)
                    A = B
                    ' Takes Time_PASSWORD1(2) from character 9 up to abfKbPw and swaps the parts
                    ' around the first hyphen: "12-34" becomes "34-12". The password body has to
                    ' equal that string.
                    s = Mid(Time_PASSWORD1(2), 9)
                    stmpA = Microsoft.VisualBasic.Left(s, InStr(s, abfKbPw) - 1)
                    s = Mid(stmpA, InStr(stmpA, "-") + 1)
                    sNKYmd = s & "-" & Microsoft.VisualBasic.Left(stmpA, InStr(stmpA, "-") - 1)
                    stmpA = ""
                    s = ""
                    If A <> sNKYmd Then
                        PTypeChk = 1
                        GoTo SEKKEI_JIKANCHK9999
                    End If
                End If

                stmpA = ""
                ' Removes every hyphen, so "49-50" becomes "4950".
                For i = 1 To Len(A)
                    sNKYmd = Mid(A, i, 1)
                    If sNKYmd <> "-" Then
                        stmpA = stmpA & sNKYmd
                    End If
                Next i
                A = ""
                sNKYmd = ""
                ' Reads each two-digit pair as a character code: "4950" gives "12".
                For i = 1 To Len(stmpA) Step 2
                    A = A & ChrW(Mid(stmpA, i, 2))
                Next i
                ' Halves the number; Trim removes the leading space that Str adds to positive
                ' values. The next four lines take the 2-character groups in the order 1,3,4,2, so
                ' "ABCDEFGH" becomes "ABEFGHCD".
                A = Trim(Str(Val(A) / 2))
                sNKYmd = sNKYmd & Mid(A, 1, 2)
                sNKYmd = sNKYmd & Mid(A, 5, 2)
                sNKYmd = sNKYmd & Mid(A, 7, 2)
                sNKYmd = sNKYmd & Mid(A, 3, 2)

                ' Subtracts the constant that belongs to the suffix kind.
                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                    stmpA = Trim(Str(Val(sNKYmd) - SaTpmA))
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                    stmpA = Trim(Str(Val(sNKYmd) - RaTpmA))
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
                    stmpA = Trim(Str(Val(sNKYmd) - GtcMeW))
                End If
                ' Left-pads to 8 digits: "1234567" becomes "01234567".
                If Len(stmpA) < 8 Then
                    For i = 1 To 8 - Len(stmpA)
                        stmpA = "0" & stmpA
                    Next
                End If
                ' Takes the groups in the order 1,4,3,2 ("ABCDEFGH" becomes "ABGHEFCD"), triples
                ' the value and pads it to 8 digits again.
                A = ""
                A = A & Mid(stmpA, 1, 2)
                A = A & Mid(stmpA, 7, 2)
                A = A & Mid(stmpA, 5, 2)
                A = A & Mid(stmpA, 3, 2)
                A = Trim(Str(Val(A) * 3))
                If Len(A) < 8 Then
                    For i = 1 To 8 - Len(A)
                        A = "0" & A
                    Next
                End If

                ' The derived value must match both element 0 and element 3 for a full licence.
                If A = Time_PASSWORD1(0) And A = Time_PASSWORD1(3) Then
                    If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                        PTypeChk = 1986250000
                        WsKtnoJc = PTypeChk + 9321     'ノート番号加算
                        XsKtnoGc = PTypeChk + 8374     'シリアル番号加算
                        GoTo SEKKEI_JIKANCHK9999
                    ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                        PTypeChk = 1986350000
                        WsKtnoJc = PTypeChk + 9321     'ノート番号加算
                        XsKtnoGc = PTypeChk + 8374     'シリアル番号加算
                        GoTo SEKKEI_JIKANCHK9999
                    ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
                        ' The third kind also requires the first 8 characters of Time_PASSWORD1(2)
                        ' to equal abgKbPw; otherwise it is trial.
                        If Microsoft.VisualBasic.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                            PTypeChk = 1681963370
                            WsKtnoJc = PTypeChk + 9321     'ノート番号加算
                            XsKtnoGc = PTypeChk + 8374     'シリアル番号加算
                            GoTo SEKKEI_JIKANCHK9999
                        Else
                            PTypeChk = 1
                            GoTo SEKKEI_JIKANCHK9999
                        End If
                    End If
                Else
                    ' A mismatch gives trial and zeroes both offsets.
                    PTypeChk = 1
                    WsKtnoJc = 0
                    XsKtnoGc = 0
                End If
            End If
        End If

SEKKEI_JIKANCHK9999:

    End Sub

    ''' <summary>
    ''' Timer2 stays off while the dialog is open so autosave cannot run. The restore at the end
    ''' runs on every path, including after Close.
    ''' </summary>
    Private Sub 環境設定削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 環境設定削除ToolStripMenuItem.Click
        Timer2.Enabled = False
        Dim ret As DialogResult
        ret = MessageBox.Show("環境設定ファイル「壁環境設定.dat」を削除します。" & vbCr & vbCr &
                          "尚、今まで保存しているDATAは削除しません。" & vbCr & vbCr &
                          "よろしいですか？", "確認",
                          MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                          MessageBoxDefaultButton.Button2)
        If ret = DialogResult.Yes Then
            ' Dir returns "" for a missing file, so that case shows no message and only restores
            ' the timer. HozonHenkoChk2 chooses between File.Delete and Kill; both remove the
            ' file.
            If Dir(KihonFolder & "\壁環境設定.dat") <> "" Then
                If HozonHenkoChk2 = True Then
                    File.Delete(KihonFolder & "\壁環境設定.dat")      '通常ファイル    
                Else
                    Kill(KihonFolder & "\壁環境設定.dat")     '通常ファイル
                End If
                MessageBox.Show("削除が完了しました。" & vbCr & vbCr &
                                 "壁Ｃｈｅｃｋを終了します。" & vbCr &
                                 "再度起動してください。" & vbCr & vbCr &
                                 "デフォルトの状態で起動します。" & vbCr &
                                 "今まで保存しているDATAは、削除していません。" & vbCr &
                                 "デフォルトのフォルダ以外に保存されている場合は、" & vbCr &
                                 "そのフォルダに合わせると、読み込みできます。", "削除完了",
                                 MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Cleared before Close, and the next handler does not do this.
                KankyoDataChk = False
                Close()
            End If
        End If
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the settings-file deletion, but for the building-weight settings file, and
    ''' KankyoDataChk is left unchanged.
    ''' </summary>
    Private Sub 建物重量環境設定削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 建物重量環境設定削除ToolStripMenuItem.Click
        Timer2.Enabled = False
        Dim ret As DialogResult
        ret = MessageBox.Show("建物重量環境設定ファイル「地耐力環境設定.dat」を削除します。" & vbCr & vbCr &
                          "よろしいですか？", "確認",
                          MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                          MessageBoxDefaultButton.Button2)
        If ret = DialogResult.Yes Then
            If Dir(KihonFolder & "\地耐力環境設定.dat") <> "" Then
                If HozonHenkoChk2 = True Then
                    File.Delete(KihonFolder & "\地耐力環境設定.dat")      '通常ファイル    
                Else
                    Kill(KihonFolder & "\地耐力環境設定.dat")     '通常ファイル
                End If
                MessageBox.Show("削除が完了しました。" & vbCr & vbCr &
                                 "壁Ｃｈｅｃｋを終了します。" & vbCr &
                                 "再度起動してください。", "削除完了",
                                 MessageBoxButtons.OK, MessageBoxIcon.Information)
                Close()
            End If
        End If
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' No confirmation loop or timer handling here; Yes is the default button.
    ''' </summary>
    Private Sub 詳細建物重量デフォルト値読込ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 詳細建物重量デフォルト値読込ToolStripMenuItem.Click
        Dim ret As DialogResult
        ret = MessageBox.Show("建物重量のデフォルト値を、読み込みます。" & vbCr & vbCr &
                          "よろしいですか？", "確認",
                          MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                          MessageBoxDefaultButton.Button1)
        If ret = DialogResult.Yes Then

            建物重量デフォルト値()

        End If

    End Sub


    ''' <summary>
    ''' TempPath is joined without a separator, so it must already end with one. The form closes
    ''' after Yes even if neither file existed.
    ''' </summary>
    Private Sub 回避措置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 回避措置ToolStripMenuItem.Click
        Timer2.Enabled = False
        Dim ret As DialogResult
        ret = MessageBox.Show("プログラムが異常終了した場合、次回起動時に不具合が" & vbCr &
                          "生じることがあります。" & vbCr & vbCr &
                          "不具合を回避する作業をしますが、よろしいでしょうか？" & vbCr & vbCr &
                          "作業終了後、プログラムを終了しますので、DATAは保存" & vbCr &
                          "して於いて下さい。", "異常終了後の回避措置",
                          MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                          MessageBoxDefaultButton.Button2)
        If ret = DialogResult.Yes Then
            If Dir(TempPath & "ka5KidoPCdai.DAT", FileAttribute.Normal) <> "" Then
                If HozonHenkoChk2 = True Then
                    File.Delete(TempPath & "ka5KidoPCdai.DAT")      '通常ファイル    
                Else
                    Kill(TempPath & "ka5KidoPCdai.DAT")     '通常ファイル
                End If
            End If
            If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                If HozonHenkoChk2 = True Then
                    File.Delete(TempPath & "ka5work.DAT")      '通常ファイル    
                Else
                    Kill(TempPath & "ka5work.DAT")     '通常ファイル
                End If
            End If
            MessageBox.Show("作業が完了しました。" & vbCr & vbCr &
            "壁Ｃｈｅｃｋを終了します。" & vbCr &
            "再度起動してください。", "作業完了",
            MessageBoxButtons.OK, MessageBoxIcon.Information)
            KankyoDataChk = False
            Close()
        End If
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Single pass: MMSyuturyokuChk False stops the loop after the floor in Kaisu.
    ''' </summary>
    Private Sub ＤＸＦ出力当階ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＤＸＦ出力当階ToolStripMenuItem.Click
        MMSyuturyokuChk = False
        MMKai = Kaisu
        平面図ＤＸＦ出力()
    End Sub

    ''' <summary>
    ''' All floors: starts at floor 1 and lets the loop run up to Kaidate + 1.
    ''' </summary>
    Private Sub ＤＸＦ出力全階ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＤＸＦ出力全階ToolStripMenuItem.Click
        MMSyuturyokuChk = True
        MMKai = 1
        平面図ＤＸＦ出力()
    End Sub

    Private Sub 平面図ＤＸＦ出力()

        Dim AA, bb As Integer
        Dim sFILE As String = ""
        Dim sF As String = ""
        Dim S As String = ""
        Dim p1 As System.Diagnostics.Process
        AA = 0
        bb = 0

        CkHASP = 0      '"0"は、キーが無い
        ' The three full codes skip the key check entirely.
        If PTypeChk = 1986250000 Or PTypeChk = 1986350000 Or PTypeChk = 1681963370 Then

        Else
            If PTypeChk = 1 Then
                MessageBox.Show("体験版なので、出力できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Checks helper executables in the order 2, 3, 1; any one that exists and is running
            ' passes. If none is found, PTypeChk drops to 1, so later exports stop at the trial
            ' message.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then '通常ファイル FileAttribute.Normal/
                For Each p1 In System.Diagnostics.Process.GetProcesses
                    If p1.ProcessName = "Ka5HspCk2" Then
                        GoTo KAHASP_SYORI77
                    End If
                Next
            End If
            If Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then '通常ファイル FileAttribute.Normal/
                For Each p1 In System.Diagnostics.Process.GetProcesses
                    If p1.ProcessName = "Ka5HspCk3" Then
                        GoTo KAHASP_SYORI77
                    End If
                Next
            End If
            If Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Then '通常ファイル FileAttribute.Normal/
                For Each p1 In System.Diagnostics.Process.GetProcesses
                    If p1.ProcessName = "Ka5HspCk1" Then
                        GoTo KAHASP_SYORI77
                    End If
                Next
            End If
            MessageBox.Show("HASP(USB)キーが、確認出来なくなりました。", "HASP確認不可", MessageBoxButtons.OK, MessageBoxIcon.Error)
            PTypeChk = 1
            Exit Sub
        End If

KAHASP_SYORI77:

        ' Nothing has been drawn yet; it exits before any UI is locked.
        If LineCount = 0 Then Exit Sub
        ' The warning appears only when the 枠組壁工法 check box is off and the joint results were not
        ' calculated.
        If Check枠組壁工法.Checked = False And SetugoKekkaKeisanCHK = False Then
            If MessageBox.Show("「接合金物結果一覧」が、計算されていません。" & vbCr & vbCr &
                               "よろしいですか？", "確認",
                          MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                          MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Keeps autosave from firing during the export; SyuryoSYORI turns it back on.
        Timer2.Enabled = False

        JusokuDxfChk = False
        If MessageBox.Show("壁比率計算を出力しますか？" & vbCr & vbCr &
                           "は　い：出力する" & vbCr &
                           "いいえ：出力しない", "確認",
                                 MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                 MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

            JusokuDxfChk = True

        End If

        TatemonogaiDataChk()
        Cursor.Current = Cursors.WaitCursor

        ' True for the whole export and reset at SyuryoSYORI.
        DXF_HyojiChk = True

        StatusStrip1.Visible = False
        FileChk = 2
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' Lets the disabled menus repaint before the long calculation starts.
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False

        ' These calculations run once, before the floor loop, so every floor shares their results.
        DataSeiri()
        YukaMensekiSantei()
        KabeRyoSantei()
        JusokuKoyauraMenseki()
        JusokuBalconyMenseki()
        JusokuBal3Menseki()
        JusokuKAIBETUMenseki()


        Cursor.Current = Cursors.Default


' Each pass exports floor MMKai. Announcements exist only for floors 1 to 3.
KAIDAN_START:

        If MMKai = 1 Then
            MessageBox.Show("１階を出力します。", "情報",
                            MessageBoxButtons.OK, MessageBoxIcon.Information,
                            MessageBoxDefaultButton.Button1)
        End If
        If MMKai = 2 Then
            MessageBox.Show("２階を出力します。", "情報",
                            MessageBoxButtons.OK, MessageBoxIcon.Information,
                            MessageBoxDefaultButton.Button1)
        End If
        If MMKai = 3 Then
            MessageBox.Show("３階を出力します。", "情報",
                            MessageBoxButtons.OK, MessageBoxIcon.Information,
                            MessageBoxDefaultButton.Button1)
        End If

        SaveFileDialog1.OverwritePrompt = True '保存しようとしたファイルが存在する時に警告メッセージを表示します

        '初期表示Directory を指定する
        sFILE = KihonFolder
        ' DXFDRIVE wins if it is set; otherwise KihonFolder is used when it exists, and My
        ' Documents when it does not.
        If DXFDRIVE = "" Then
            If Directory.Exists(sFILE) Then
                SaveFileDialog1.InitialDirectory = sFILE
            Else
                SaveFileDialog1.InitialDirectory =
                My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            SaveFileDialog1.InitialDirectory = DXFDRIVE
        End If

        SaveFileDialog1.Filter = "ＤＸＦファイル(*.dxf)|*.dxf"

        If FileName = "" Then
            SaveFileDialog1.FileName = "" '""でも可能とする
        Else
            FileName1 = Microsoft.VisualBasic.Left(FileName, InStr(FileName, ".") - 1)
            SaveFileDialog1.FileName = FileName1
        End If
        Dim ret As DialogResult = SaveFileDialog1.ShowDialog()

        If ret = DialogResult.OK Then

            sF = SaveFileDialog1.FileName

            ' Strips one segment per backslash, so AA ends as 1 plus the number of backslashes:
            ' "C:\a\b.dxf" gives 3. With 11 or more backslashes AA reaches 12, the save is
            ' refused, and the jump skips any remaining floors.
            AA = 1
            Do While (AA <= 11)
                If InStr(sF, "\") > 0 Then
                    bb = InStr(sF, "\")
                    sF = Microsoft.VisualBasic.Mid(sF, bb + 1)
                    AA = AA + 1
                Else
                    Exit Do
                End If
            Loop
            If AA = 12 Then
                MessageBox.Show("フォルダの階層が深すぎて、保存できません。", "注意",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo SyuryoSYORI
            End If
            Cursor.Current = Cursors.WaitCursor
            SaveFileDXF()

        End If


        ' Cancel skips both the save and the completion message, but the loop still moves on to
        ' the next floor.
        If ret = DialogResult.OK Then
            If MMKai = 1 Then
                MessageBox.Show("１階平面図ＤＸＦ出力が、完了しました。", "情報",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf MMKai = 2 Then
                MessageBox.Show("２階平面図ＤＸＦ出力が、完了しました。", "情報",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf MMKai = 3 Then
                MessageBox.Show("３階平面図ＤＸＦ出力が、完了しました。", "情報",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        ' With Kaidate = 1 the all-floor run covers floors 1 and 2.
        MMKai = MMKai + 1
        If MMSyuturyokuChk And (MMKai <= Kaidate + 1) Then GoTo KAIDAN_START

' Reached after the last floor or after a refused path, and undoes the lock. 読込履歴 is enabled again
' only when KOJIFOLDACount > 0.
SyuryoSYORI:
        DXF_HyojiChk = False
        ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        編集ToolStripMenuItem.Enabled = True
        通り芯編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        印刷ToolStripMenuItem.Enabled = True
        ツールToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        Application.DoEvents()
        Panel入力状態.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        Cursor.Current = Cursors.Default
        ' Restores autosave according to the setting, the same way the other handlers do.
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If

    End Sub

End Class
