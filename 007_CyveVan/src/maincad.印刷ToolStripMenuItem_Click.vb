' Handles the print command for the CAD form and has two modes. When PrintSentakuChk is set, it
' fills the printer-selection panel and shows it. Otherwise it runs license checks and input
' checks, computes areas, wall quantities and weights, and opens the insatu form. Control moves
' mostly by GoTo: after the input warnings it jumps to Zenhan, which zeroes ten HozonkakuninChk
' fields, then returns to hozoncheck, which refills them with fixed values when a license source
' is found. The handler reads and rewrites form-level state such as PTypeChk, HozonCHK, Kaidate,
' LineCount and CadData, and several steps leave silently when one of the st*** fields differs
' from HozonCHK.
Imports System.Drawing.Printing
Imports System.Text
Imports Microsoft.Win32

Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Both the menu item and the toolbar button run this handler, so the two entry points behave
    ''' the same. Every early Exit Sub before the menus are disabled leaves the UI unchanged.
    ''' </summary>
    Private Sub 印刷ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 印刷ToolStripMenuItem.Click, ToolStrip印刷.Click

        Dim pp As Process

        Dim PTypeNO As String
        Dim hh As Object
        Dim i As Integer
        Dim SAN1, SAN2, SAN3 As Integer
        Dim PrintDocument1 As PrintDocument

        Dim Printer1 As String
        Dim k_buf As String
        Dim licence_info As Date
        Dim bbuf() As Byte
        Dim pkey As RegistryKey
        Dim KakuninBUF As String

        ' SAN1 to SAN3 become 1 once a floor entry is found on stories 1 to 3. They are cleared
        ' again before the per-story floor scan.
        SAN1 = 0
        SAN2 = 0
        SAN3 = 0

        PTypeNO = ""

        Dim nyuuuu As Integer
        ' While HojoHensyu is positive the command does nothing at all, with no message.
        If HojoHensyu > 0 Then Exit Sub

        'プリンタ選択ならば抜ける２０１２．６．２８
        If PrintSentakuChk = True Then
            ' The error handler is armed only inside this branch. Any runtime error while reading
            ' printer data jumps to badprint, which shows a notice and restores the menus.
            On Error GoTo badprint

            Radio表示印刷.Checked = True
            PrintPreviewDialog1.Icon = Icon

            Radio表示プレビュー.Checked = True
            Radio単頁印刷.Checked = True

            GroupBox103.Visible = False

            Numeric部数.Text = "1"

            'プリンター列挙する
            Dim str As String

            'プリンター名をListBoxに追加する
            プリンター列挙List.Items.Clear()
            プリンター選択Combo.Items.Clear()

            ' Printer names pass through the list box and are then copied into the combo box. The
            ' list is cleared again after the combo text is set, so it holds names only during
            ' this setup.
            For Each str In PrinterSettings.InstalledPrinters
                プリンター列挙List.Items.Add(str)
            Next

            'コンボボックスにプリンター名を追加する
            If プリンター列挙List.Items.Count > 0 Then
                ' hh is an Object, but it always receives the item's string form before being
                ' added to the combo.
                For nyuuuu = 0 To プリンター列挙List.Items.Count - 1
                    hh = プリンター列挙List.Items(nyuuuu).ToString
                    プリンター選択Combo.Items.Add(hh)
                Next
            End If

            ' PrnSentaku is True only while the two combo texts below are assigned. It is set back
            ' to False right after, so other code reading it sees True only during this setup.
            PrnSentaku = True

            ' Entries 60 and 401 of KankyoSettei supply the saved printer name and the saved
            ' paper-feed text. They are placed into the two combo boxes below.
            Pinsatu = KankyoSettei(60)
            Pinsatu2 = KankyoSettei(401)

            '標準のプリンター名
            PrintDocument1 = New System.Drawing.Printing.PrintDocument()
            ' A freshly created PrintDocument reports the system default printer in
            ' PrinterSettings.PrinterName. That name serves as the fallback here.
            Printer1 = PrintDocument1.PrinterSettings.PrinterName

            ' A saved printer name always wins. The default name is used only when nothing is
            ' saved, and if both are empty the combo text is left as it was.
            If Pinsatu = "" Then
                If Printer1 <> "" Then
                    プリンター選択Combo.Text = Printer1
                End If
            Else
                プリンター選択Combo.Text = Pinsatu
            End If

            給紙選択Combo.Text = Pinsatu2

            PrnSentaku = False

            プリンター列挙List.Items.Clear()

            ' Moving focus to GroupBox68 before disabling the menus keeps focus off the controls
            ' that are about to be disabled.
            GroupBox68.Select()

            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            印刷ToolStripMenuItem.Enabled = False
            ツールToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False
            ' The menus stay disabled while the print panel is open. badprint re-enables them if
            ' the printer setup fails.
            ToolStrip1.Enabled = False

            '太陽Ｐ重量は、３つのどれかと一致していなければならない

            If Val(Text太陽Ｐ重量.Text) <> Val(Text太陽Ｐ荷重1.Text) Then GoTo Taiyou
            If Kaidate = 0 Then GoTo zzz
            If Val(Text太陽Ｐ重量.Text) <> Val(Text太陽Ｐ荷重2.Text) Then GoTo Taiyou
            If Kaidate = 1 Then GoTo zzz
            If Val(Text太陽Ｐ重量.Text) = Val(Text太陽Ｐ荷重3.Text) Then GoTo zzz

Taiyou:
            ' The solar-panel notice is informational only. Execution falls through to zzz, so the
            ' print panel still opens.
            MessageBox.Show("太陽光Ｐ荷重が、" & vbCr & "「太陽光Ｐ・制震金具」の内容と違っています。", "情報", _
                MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

zzz:

            ' Disabling the tab control and showing Panel印刷 hands the rest of the print setup to
            ' that panel. This handler ends here for the printer-selection mode.
            TabControl1.Enabled = False
            Panel印刷.Visible = True

            Exit Sub

badprint:
            ' Only reached through the error handler above. The notice tells the user to check the
            ' printers in the Windows control panel.
            MessageBox.Show("接続されているプリンター内容が、" & vbCr & "読み込みできません。" & vbCr & vbCr & _
                            "Windowsのコントロールパネル「プリンター」で" & vbCr & "設定内容を確認して下さい。", "注意", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

            ' This restores the menus that the selection branch disabled. The load-history item is
            ' re-enabled only when KOJIFOLDACount is positive, and PrSyuturyokuChk and the
            ' single-page option are reset.
            Panel印刷.Visible = False
            ファイルToolStripMenuItem.Enabled = True

            If KOJIFOLDACount > 0 Then
                読込履歴ToolStripMenuItem.Enabled = True
            End If

            ツールToolStripMenuItem.Enabled = True
            印刷ToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            TabControl1.Enabled = True
            ToolStrip1.Enabled = True
            Panel詳細建物重量.Select()
            PrSyuturyokuChk = False
            Radio単頁印刷.Checked = True
            Exit Sub

        End If

        ' If the floor-area breakdown was changed, the user must confirm before continuing.
        ' Answering No cancels the print command.
        If CheckＤＦ床面積.Checked = True Then
            Dim kekka2 As DialogResult
            kekka2 = MessageBox.Show("「床面積内訳」で、面積が変更されています。" & vbCr & vbCr & _
                                "印刷を続けますが、よろしいですか？", "確認", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If kekka2 = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        ' These three PTypeChk values skip the helper-process check and go straight to Koka.
        If PTypeChk = 1986250000 Or PTypeChk = 1986350000 Or PTypeChk = 1681963370 Then
            GoTo Koka
        End If

        ' Each of these license values is paired with a helper executable in the startup folder.
        ' Finding a running process with that exe's name jumps to keyok.
        If PTypeChk = 3780268 And Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then
            For Each pp In Process.GetProcesses
                If pp.ProcessName = "Ka5HspCk2" Then
                    GoTo keyok
                End If
            Next
        Else
            If PTypeChk = 2789200 And Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                For Each pp In Process.GetProcesses
                    If pp.ProcessName = "Ka5HspCk3" Then
                        GoTo keyok
                    End If
                Next
            End If

            If PTypeChk = 2789100 And Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Then
                For Each pp In Process.GetProcesses
                    If pp.ProcessName = "Ka5HspCk1" Then
                        GoTo keyok
                    End If
                Next
            Else
                GoTo keyok
            End If
        End If
        ' When the helper process is not found, this notice says printing and saving are limited
        ' as in the trial version. PTypeChk is then forced to 1.
        MessageBox.Show("HASP（USBキー）が確認出来ません。" & vbCr & vbCr & "印刷・保存が、体験版と同様に制限されます。", "HASP確認不可", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        PTypeChk = 1

keyok:
Koka:

        ' CkHASP is cleared on every path that passes the process check, including the jump to
        ' Koka.
        CkHASP = 0

        '体験版で、内容が変化した場合は、印刷できない

        If HozonCHK = True And PTypeChk = 1 Then
            MessageBox.Show("体験版で、入力内容が変化したので、" & vbCr & "印刷を制限します。", "注意", _
                 MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' With one of these four license values, a changed input (HozonCHK) combined with either
        ' grade above 1 blocks printing. For example, TaiSinTokyu 2 with PTypeChk 2789100 and
        ' changed input exits here.
        If HozonCHK = True And (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
            And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) Then
            MessageBox.Show("一般壁量計算版で、性能表示計算選択し入力内容が変化したので、" & vbCr & "印刷を制限します。", "注意", _
                 MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub

        End If

        ' This guard, and the similar ones below, compare a st*** field with HozonCHK. Any
        ' mismatch ends the command with no message.
        If stuvwxy <> HozonCHK Then Exit Sub

        ' The trial notice and the grade notice below only inform the user. The command continues
        ' to preview after either one.
        If PTypeChk = 1 Then

            MessageBox.Show("体験版の制限について" & vbCr & vbCr _
                            & "１．内容は、プレビュー出来ますが、印刷は出来ません。" & vbCr & vbCr _
                            & "２．プレビューしか出来ませんが、出力プリンターを設定する" & vbCr _
                            & "　　必要があります。", "体験版の制限", _
                 MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        ElseIf (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
            And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) Then

            MessageBox.Show("一般壁量計算版の制限について" & vbCr & vbCr _
                            & "１．性能表示計算内容は、プレビュー出来ますが、" & vbCr _
                            & "　　印刷は出来ません。" & vbCr _
                            & "２．プレビューしか出来ませんが、出力プリンターを設定する" & vbCr _
                            & "　　必要があります。", "一般壁量計算版の制限", _
                     MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

        If stuvvxy <> HozonCHK Then Exit Sub

        ' An earthquake grade of 2 or more with the heavy-snow area selected (TasetuTiku 2) must
        ' agree with YaneSyurui 2. Otherwise display is refused and the command ends.
        If TaiSinTokyu > 1 And TasetuTiku = 2 _
            And YaneSyurui <> 2 Then
            MessageBox.Show("性能表示計算で、耐震等級が２以上で" & vbCr & _
                            "「多雪地区」を選択されていますが、" & vbCr & _
                            "一般計算の概要では、「多雪内地区建物」" & vbCr & _
                            "が選択されていません。" & vbCr & vbCr & _
                            "整合されていないので、表示を制限します。", "注意", _
                   MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If stuvxxy <> HozonCHK Then Exit Sub

        ' Rows whose column 0 is 4 are scanned as walls with end points in columns 1–2 and 3–4. A
        ' wall is flagged when its X or Y ends differ by a nonzero amount of at most 100. For
        ' example, (0,0)–(50,3000) is flagged. Only the first hit is reported, and the jump to
        ' Nextok ends the scan.
        For i = 1 To LineCount
            If CadData(i, 0) = 4 Then
                If (Math.Abs(CadData(i, 1) - CadData(i, 3)) <> 0 And _
                   Math.Abs(CadData(i, 1) - CadData(i, 3)) <= 100) OrElse _
                   (Math.Abs(CadData(i, 2) - CadData(i, 4)) <> 0 And _
                   Math.Abs(CadData(i, 2) - CadData(i, 4)) <= 100) Then
                    MessageBox.Show("水平または垂直ではなく、誤差１００ｍｍ未満の" & vbCr & _
                                    "斜め壁が存在しています。" & vbCr & vbCr & _
                                    "入力ミスではないでしょうか？" & vbCr & vbCr & _
                                    "「壁入力」時に、「表示」「斜め壁表示」で確認" & vbCr & "できます。", "斜め壁有無", _
                              MessageBoxButtons.OK, MessageBoxIcon.Information)
                    GoTo Nextok
                End If
            End If
        Next i

Nextok:
        If sttvwxy <> HozonCHK Then Exit Sub

        ' The per-story floor flags are reset here, so only the scan below decides them.
        SAN1 = 0
        SAN2 = 0
        SAN3 = 0

        If stuwwxy <> HozonCHK Then Exit Sub

        ' A floor entry is a row whose column 0 is 2, 5 or 500, and column 8 gives its story.
        ' Kaidate 0 needs one on story 1, Kaidate 1 needs stories 1 and 2, and Kaidate 2 needs
        ' stories 1 to 3.
        If Kaidate = 0 Then

            ' With LineCount zero the loop is skipped and the missing-floor message follows. A
            ' Kaidate value other than 0, 1 or 2 skips all three checks and reaches OKOK.
            If LineCount > 0 Then
                For i = 1 To LineCount
                    If CadData(i, 8) = 1 And _
                        (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) Then GoTo OKOK
                Next i
            End If

            MessageBox.Show("１階の床が入力されていません。" & vbCr & vbCr & "もう一度、見直して下さい。", "確認", _
                              MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Kaidate = 1 Then

            If LineCount > 0 Then
                For i = 1 To LineCount
                    If CadData(i, 8) = 1 And _
                        (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) Then SAN1 = 1
                    If CadData(i, 8) = 2 And _
                        (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) Then SAN2 = 1
                    ' The scan stops as soon as both stories have a floor. Entries can appear in
                    ' any order.
                    If SAN1 = 1 And SAN2 = 1 Then GoTo OKOK
                Next i
            End If

            MessageBox.Show("各階の床が入力されていません。" & vbCr & vbCr & "もう一度、見直して下さい。", "確認", _
                              MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Kaidate = 2 Then

            If LineCount > 0 Then
                For i = 1 To LineCount

                    If CadData(i, 8) = 1 And _
                        (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) Then SAN1 = 1
                    If CadData(i, 8) = 2 And _
                        (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) Then SAN2 = 1
                    If CadData(i, 8) = 3 And _
                        (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) Then SAN3 = 1
                    If SAN1 = 1 And SAN2 = 1 And SAN3 = 1 Then GoTo OKOK
                Next i
            End If

            MessageBox.Show("各階の床が入力されていません。" & vbCr & vbCr & "もう一度、見直して下さい。", "確認", _
                              MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If

OKOK:

        If stuuwxy <> HozonCHK Then Exit Sub

        ' These three calls set the Sujikai900MimanChk flags read below, for the X, Y and diagonal
        ' directions on each story. The warnings that follow do not stop printing.
        Sujikai900MimanX()
        Sujikai900MimanY()
        Sujikai900MimanN()

        If Sujikai900MimanChkX1 = True Then MessageBox.Show("Ｘ方向１階で" & vbCr & "900mm未満の壁に、筋かいがあります。" & vbCr & "その壁を耐力壁として評価している場合は、" & vbCr & _
                        "修正が必要です。" & vbCr, "筋かい壁長さの確認", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If sttvwxy <> HozonCHK Then Exit Sub

        If Sujikai900MimanChkX2 = True Then MessageBox.Show("Ｘ方向２階で" & vbCr & "900mm未満の壁に、筋かいがあります。" & vbCr & "その壁を耐力壁として評価している場合は、" & vbCr & _
                        "修正が必要です。" & vbCr, "筋かい壁長さの確認", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If Sujikai900MimanChkX3 = True Then MessageBox.Show("Ｘ方向３階で" & vbCr & "900mm未満の壁に、筋かいがあります。" & vbCr & "その壁を耐力壁として評価している場合は、" & vbCr & _
                        "修正が必要です。" & vbCr, "筋かい壁長さの確認", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If stuvwxy <> HozonCHK Then Exit Sub

        If Sujikai900MimanChkY1 = True Then MessageBox.Show("Ｙ方向１階で" & vbCr & "900mm未満の壁に、筋かいがあります。" & vbCr & "その壁を耐力壁として評価している場合は、" & vbCr & _
                        "修正が必要です。" & vbCr, "筋かい壁長さの確認", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If stuvwxy <> HozonCHK Then Exit Sub

        If Sujikai900MimanChkY2 = True Then MessageBox.Show("Ｙ方向２階で" & vbCr & "900mm未満の壁に、筋かいがあります。" & vbCr & "その壁を耐力壁として評価している場合は、" & vbCr & _
                        "修正が必要です。" & vbCr, "筋かい壁長さの確認", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If Sujikai900MimanChkY3 = True Then MessageBox.Show("Ｙ方向３階で" & vbCr & "900mm未満の壁に、筋かいがあります。" & vbCr & "その壁を耐力壁として評価している場合は、" & vbCr & _
                        "修正が必要です。" & vbCr, "筋かい壁長さの確認", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If stuvxxy <> HozonCHK Then Exit Sub

        If Sujikai900MimanChkN1 = True Then MessageBox.Show("斜め方向１階で" & vbCr & "900mm未満の壁に、筋かいがあります。" & vbCr & "その壁を耐力壁として評価している場合は、" & vbCr & _
                        "修正が必要です。" & vbCr, "筋かい壁長さの確認", _
                      MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If stuvvxy <> HozonCHK Then Exit Sub

        If Sujikai900MimanChkN2 = True Then MessageBox.Show("斜め方向２階で" & vbCr & "900mm未満の壁に、筋かいがあります。" & vbCr & "その壁を耐力壁として評価している場合は、" & vbCr & _
                        "修正が必要です。" & vbCr, "筋かい壁長さの確認", _
                      MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If stuwwxy <> HozonCHK Then Exit Sub

        If Sujikai900MimanChkN3 = True Then MessageBox.Show("斜め方向３階で" & vbCr & "900mm未満の壁に、筋かいがあります。" & vbCr & "その壁を耐力壁として評価している場合は、" & vbCr & _
                        "修正が必要です。" & vbCr, "筋かい壁長さの確認", _
                      MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        ' The story-1 centre in each direction is the mean of its two MaxWidth extents. For
        ' example, −1000 and 6000 give 2500, which is at least 2000 and triggers the X notice.
        ' Both directions over 2000 give the combined notice instead.
        If Math.Abs((MaxWidthX1(1) + MaxWidthX2(1)) / 2) >= 2000 _
            And Math.Abs((MaxWidthY1(1) + MaxWidthY2(1)) / 2) >= 2000 Then

            MessageBox.Show("両方向とも、１階の中心点が、" & vbCr & "原点より2m以上離れています。" & vbCr & vbCr & _
                    "平面図、軸組図で片寄った表示になりますので、" & vbCr & _
                    "「編集」の「原点自動移動」等の作業を推奨します。", "情報", _
                       MessageBoxButtons.OK, MessageBoxIcon.Information)

        ElseIf Math.Abs((MaxWidthX1(1) + MaxWidthX2(1)) / 2) >= 2000 Then

            MessageBox.Show("Ｘ方向で、１階の中心点が、" & vbCr & "原点より2m以上離れています。" & vbCr & vbCr & _
                    "平面図、軸組図で片寄った表示になりますので、" & vbCr & _
                    "「編集」の「原点自動移動」等の作業を推奨します。", "情報", _
                       MessageBoxButtons.OK, MessageBoxIcon.Information)

        ElseIf Math.Abs((MaxWidthY1(1) + MaxWidthY2(1)) / 2) >= 2000 Then

            MessageBox.Show("Ｙ方向で、１階の中心点が、" & vbCr & "原点より2m以上離れています。" & vbCr & vbCr & _
                    "平面図、軸組図で片寄った表示になりますので、" & vbCr & _
                    "「編集」の「原点自動移動」等の作業を推奨します。", "情報", _
                       MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        If stuuwxy <> HozonCHK Then Exit Sub

        ' TatemonogaiDataChk runs before the jump. Zenhan then zeroes the ten HozonkakuninChk
        ' fields, so they must be set again at hozoncheck before the checks at the end can pass.
        TatemonogaiDataChk()
        GoTo Zenhan

hozoncheck:

        ' The license is re-read only when PTypeChk is not 1. If any of the three helper
        ' executables exists, ka5work.DAT in TempPath is read; otherwise the registry path below
        ' is used.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then

                    ' The file must hold three lines: the product text, USBID, and a value that
                    ' converts to a Date.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    k_buf = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    licence_info = LineInput(fileNO)

                    FileClose(fileNO)

                    ' The product text chooses which helper process must be running. If it is
                    ' running and the licence date falls on the same calendar day as Datechk,
                    ' PTypeChk gets that product's value.
                    If k_buf = "一般壁量計算" Then
                        For Each pp In Process.GetProcesses
                            If pp.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts day boundaries, so the same calendar
                                ' day gives 0 and is accepted. The next day gives 1, and the form
                                ' is closed.
                                If Math.Abs(DateDiff("d", Datechk, licence_info)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    ' Calling Close() does not leave this handler, so the
                                    ' assignments after it still run.
                                    Close()
                                End If
                                ' The ten fixed values written here are what the comparisons after
                                ' the license block expect. They are set whenever the process is
                                ' found, whatever the date check decided.
                                KakuninBUF = "取得"
                                HozonkakuninChk4 = 29
                                HozonkakuninChk7 = 12
                                HozonkakuninChk5 = 47
                                HozonkakuninChk1 = 38
                                HozonkakuninChk6 = 33
                                HozonkakuninChk8 = 76
                                HozonkakuninChk3 = 15
                                HozonkakuninChk2 = 98
                                HozonkakuninChk9 = 82
                                HozonkakuninChk0 = 66
                                GoTo hozonOK1
                            End If
                        Next
                        ' Reached when no process with that name is running. The form is asked to
                        ' close and the fixed values stay at zero.
                        Close()
hozonOK1:

                    ElseIf k_buf = "一般壁量計算Pro" Then
                        For Each pp In Process.GetProcesses
                            If pp.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, licence_info)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                KakuninBUF = "取得"
                                HozonkakuninChk4 = 29
                                HozonkakuninChk7 = 12
                                HozonkakuninChk5 = 47
                                HozonkakuninChk1 = 38
                                HozonkakuninChk6 = 33
                                HozonkakuninChk8 = 76
                                HozonkakuninChk3 = 15
                                HozonkakuninChk2 = 98
                                HozonkakuninChk9 = 82
                                HozonkakuninChk0 = 66
                                GoTo hozonOK2
                            End If
                        Next
                        Close()
hozonOK2:

                    ElseIf k_buf = "性能表示計算" Then
                        For Each pp In Process.GetProcesses
                            If pp.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, licence_info)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                KakuninBUF = "取得"
                                HozonkakuninChk4 = 29
                                HozonkakuninChk7 = 12
                                HozonkakuninChk5 = 47
                                HozonkakuninChk1 = 38
                                HozonkakuninChk6 = 33
                                HozonkakuninChk8 = 76
                                HozonkakuninChk3 = 15
                                HozonkakuninChk2 = 98
                                HozonkakuninChk9 = 82
                                HozonkakuninChk0 = 66
                                GoTo hozonOK3
                            End If
                        Next
                        Close()
hozonOK3:

                    Else
                        Close()
                    End If

                Else
                    Close()

                End If

            Else

                ' The stored password is Base64-decoded to UTF-8 only when it is non-empty. An
                ' empty setting stays empty and skips PasswordCHK15 below.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)

                If PASSWORD1 = "" Then
                Else
                    bbuf = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = Encoding.UTF8.GetString(bbuf)
                End If



                ' Time_PASSWORD1(0) is built from settings Ktsc01 to Ktsc04. Only values exactly
                ' four characters long contribute, each giving its second and third characters;
                ' for example, "A12B" adds "12".
                Time_PASSWORD1(0) = ""
                Dim ppp As String
                ppp = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(ppp) = 4 Then Time_PASSWORD1(0) = Mid(ppp, 2, 2)
                ppp = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(ppp) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(ppp, 2, 2)
                ppp = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(ppp) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(ppp, 2, 2)
                ppp = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(ppp) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(ppp, 2, 2)

                Time_PASSWORD1(3) = ""
                pkey = Registry.CurrentUser
                ' The key abhKbPw is opened under the current user's hive. If it is missing,
                ' Time_PASSWORD1(2) and (3) stay empty.
                pkey = pkey.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""

                KakuninBUF = "特定"

                If pkey Is Nothing Then
                Else

                    ' Time_PASSWORD1(3) is built from ProNo01 to ProNo04 in the same
                    ' four-character way. Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10
                    ' with hyphens.
                    ppp = pkey.GetValue("ProNo01")
                    If Len(ppp) = 4 Then Time_PASSWORD1(3) = Mid(ppp, 2, 2)
                    ppp = pkey.GetValue("ProNo02")
                    If Len(ppp) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(ppp, 2, 2)
                    ppp = pkey.GetValue("ProNo03")
                    If Len(ppp) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(ppp, 2, 2)
                    ppp = pkey.GetValue("ProNo04")
                    If Len(ppp) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(ppp, 2, 2)
                    Time_PASSWORD1(2) = pkey.GetValue("ProNo08")

                    ppp = pkey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & ppp

                    ppp = pkey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & ppp

                End If

                ' On this path the ten fixed values are always set, before PasswordCHK15 has had a
                ' chance to change PTypeChk.
                HozonkakuninChk4 = 29
                HozonkakuninChk7 = 12
                HozonkakuninChk5 = 47
                HozonkakuninChk1 = 38
                HozonkakuninChk6 = 33
                HozonkakuninChk8 = 76
                HozonkakuninChk3 = 15
                HozonkakuninChk2 = 98
                HozonkakuninChk9 = 82
                HozonkakuninChk0 = 66

                ' PTypeChk starts at 1 and only PasswordCHK15 can raise it. If it is still 1
                ' afterwards, the form is closed.
                PTypeChk = 1

                If PASSWORD1 <> "" Then PasswordCHK15()

                If PTypeChk = 1 Then Close()

            End If
        End If

        ' Each of the ten fields must hold its fixed value, or the command ends. These tests apply
        ' only when PTypeChk is above 1, so trial mode (1) passes through to preview.
        If HozonkakuninChk6 <> 33 And PTypeChk > 1 Then Exit Sub

        If HozonkakuninChk3 <> 15 And PTypeChk > 1 Then Exit Sub

        If HozonkakuninChk5 <> 47 And PTypeChk > 1 Then Exit Sub

        If HozonkakuninChk7 <> 12 And PTypeChk > 1 Then Exit Sub

        If HozonkakuninChk2 <> 98 And PTypeChk > 1 Then Exit Sub

        If HozonkakuninChk4 <> 29 And PTypeChk > 1 Then Exit Sub

        If HozonkakuninChk9 <> 82 And PTypeChk > 1 Then Exit Sub

        If HozonkakuninChk8 <> 76 And PTypeChk > 1 Then Exit Sub

        If HozonkakuninChk0 <> 66 And PTypeChk > 1 Then Exit Sub

        If HozonkakuninChk1 <> 38 And PTypeChk > 1 Then Exit Sub

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ToolStrip1.Enabled = False


        ' Framed-wall construction skips all the wall warnings below and goes straight to
        ' calculation.
        If Me.Check枠組壁工法.Checked = True Then GoTo Misyori

        ' Each flag below is set by code run earlier and produces its own warning. None of them
        ' stops the print.
        If JunTairyokukabe1XChk = True Then MessageBox.Show("１階Ｘ方向準耐力壁等で、加算できない壁があります。" & _
                                                                  vbCr & "壁の仕様が書かれていない壁が該当します。" & _
                                                         vbCr & vbCr & "確認が必要です。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If JunTairyokukabe2XChk = True Then MessageBox.Show("２階Ｘ方向準耐力壁等で、加算できない壁があります。" & _
                                                                 vbCr & "壁の仕様が書かれていない壁が該当します。" & _
                                                         vbCr & vbCr & "確認が必要です。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If JunTairyokukabe1YChk = True Then MessageBox.Show("１階Ｙ方向準耐力壁等で、加算できない壁があります。" & _
                                                                  vbCr & "壁の仕様が書かれていない壁が該当します。" & _
                                                         vbCr & vbCr & "確認が必要です。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If JunTairyokukabe2YChk = True Then MessageBox.Show("２階Ｙ方向準耐力壁等で、加算できない壁があります。" & _
                                                                         vbCr & "壁の仕様が書かれていない壁が該当します。" & _
                                                         vbCr & vbCr & "確認が必要です。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If JunTairyokukabe1NChk = True Then MessageBox.Show("１階斜め方向準耐力壁等で、加算できない壁があります。" & _
                                                                              vbCr & "壁の仕様が書かれていない壁が該当します。" & _
                                                         vbCr & vbCr & "確認が必要です。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If JunTairyokukabe2NChk = True Then MessageBox.Show("２階斜め方向準耐力壁等で、加算できない壁があります。" & _
                                                                                  vbCr & "壁の仕様が書かれていない壁が該当します。" & _
                                                         vbCr & vbCr & "確認が必要です。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        ' The causes listed in these messages are for the user; the flags themselves come from
        ' earlier calculations.
        If KosiTarekabe1XChk = True Then MessageBox.Show("１階Ｘ方向腰壁・垂れ壁で、加算できない壁があります。" & _
                                                        vbCr & "壁の仕様が書かれていない壁が該当します。" & _
                                                        vbCr & "原因として、" & _
                                                        vbCr & "・90cm未満壁" & _
                                                        vbCr & "・200cmを超える壁" & _
                                                        vbCr & "・両端に耐力壁または準耐力壁がない" & _
                                                        vbCr & "・耐力壁部に、腰壁・垂れ壁等を配置した場合" & _
                                                         vbCr & vbCr & "確認が必要です。" & vbCr, "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If KosiTarekabe2XChk = True Then MessageBox.Show("２階Ｘ方向腰壁・垂れ壁で、加算できない壁があります。" & _
                                                        vbCr & "壁の仕様が書かれていない壁が該当します。" & _
                                                        vbCr & "原因として、" & _
                                                        vbCr & "・90cm未満壁" & _
                                                        vbCr & "・200cmを超える壁" & _
                                                        vbCr & "・両端に耐力壁または準耐力壁がない" & _
                                                        vbCr & "・耐力壁部に、腰壁・垂れ壁等を配置した場合" & _
                                                         vbCr & vbCr & "確認が必要です。" & vbCr, "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If KosiTarekabe1YChk = True Then MessageBox.Show("１階Ｙ方向腰壁・垂れ壁で、加算できない壁があります。" & _
                                                        vbCr & "壁の仕様が書かれていない壁が該当します。" & _
                                                        vbCr & "原因として、" & _
                                                        vbCr & "・90cm未満壁" & _
                                                        vbCr & "・200cmを超える壁" & _
                                                        vbCr & "・両端に耐力壁または準耐力壁がない" & _
                                                        vbCr & "・耐力壁部に、腰壁・垂れ壁等を配置した場合" & _
                                                         vbCr & vbCr & "確認が必要です。" & vbCr, "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If KosiTarekabe2YChk = True Then MessageBox.Show("２階Ｙ方向腰壁・垂れ壁で、加算できない壁があります。" & _
                                           vbCr & "壁の仕様が書かれていない壁が該当します。" & _
                                           vbCr & "原因として、" & _
                                                   vbCr & "・90cm未満壁" & _
                                                   vbCr & "・200cmを超える壁" & _
                                                   vbCr & "・両端に耐力壁または準耐力壁がない" & _
                                                   vbCr & "・耐力壁部に、腰壁・垂れ壁等を配置した場合" & _
                                                         vbCr & vbCr & "確認が必要です。" & vbCr, "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If KosiTarekabe1NChk = True Then MessageBox.Show("１階斜め方向腰壁・垂れ壁で、加算できない壁があります。" & _
                                                      vbCr & "壁の仕様が書かれていない壁が該当します。" & _
                                                        vbCr & "原因として、" & _
                                                        vbCr & "・90cm未満壁" & _
                                                        vbCr & "・200cmを超える壁" & _
                                                        vbCr & "・両端に耐力壁または準耐力壁がない" & _
                                                        vbCr & "・耐力壁部に、腰壁・垂れ壁等を配置した場合" & _
                                                         vbCr & vbCr & "確認が必要です。" & vbCr, "注意", _
                       MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If KosiTarekabe2NChk = True Then MessageBox.Show("２階斜め方向腰壁・垂れ壁で、加算できない壁があります。" & _
                                                           vbCr & "壁の仕様が書かれていない壁が該当します。" & _
                                                        vbCr & "原因として、" & _
                                                        vbCr & "・90cm未満壁" & _
                                                        vbCr & "・200cmを超える壁" & _
                                                        vbCr & "・両端に耐力壁または準耐力壁がない" & _
                                                        vbCr & "・耐力壁部に、腰壁・垂れ壁等を配置した場合" & _
                                                         vbCr & vbCr & "確認が必要です。" & vbCr, "注意", _
                       MessageBoxButtons.OK, MessageBoxIcon.Exclamation)



        ' These warnings cover waist and hanging walls that continue across a post. Like the ones
        ' above, they are advisory only.
        If KoTaRen1XChk = True Then MessageBox.Show("１階Ｘ方向腰壁・垂れ壁等が柱を挟んで、連続している所" & vbCr & _
                                        "があります。必ず壁の両端には、耐力壁または準耐力壁が" & vbCr & _
                                        "必要です。" & vbCr & vbCr & _
                                        "例として２連続の場合" & vbCr & _
                                        "中央の柱は削除しないで、片方の壁の始点から、もう一方" & vbCr & _
                                        "の壁の終点まで、１つの腰壁・垂れ壁等に置き換えて下さい。" & vbCr & vbCr & _
                                        "尚、置き換えた壁長が、２００ｃｍを超える場合は、" & vbCr & _
                                        "耐力に加算できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If KoTaRen2XChk = True Then MessageBox.Show("２階Ｘ方向腰壁・垂れ壁等が柱を挟んで、連続している所" & vbCr & _
                                        "があります。必ず壁の両端には、耐力壁または準耐力壁が" & vbCr & _
                                        "必要です。" & vbCr & vbCr & _
                                        "例として２連続の場合" & vbCr & _
                                        "中央の柱は削除しないで、片方の壁の始点から、もう一方" & vbCr & _
                                        "の壁の終点まで、１つの腰壁・垂れ壁等に置き換えて下さい。" & vbCr & vbCr & _
                                        "尚、置き換えた壁長が、２００ｃｍを超える場合は、" & vbCr & _
                                        "耐力に加算できません。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If KoTaRen1YChk = True Then MessageBox.Show("１階Ｙ方向腰壁・垂れ壁等が柱を挟んで、連続している所" & vbCr & _
                                        "があります。必ず壁の両端には、耐力壁または準耐力壁が" & vbCr & _
                                        "必要です。" & vbCr & vbCr & _
                                        "例として２連続の場合" & vbCr & _
                                        "中央の柱は削除しないで、片方の壁の始点から、もう一方" & vbCr & _
                                        "の壁の終点まで、１つの腰壁・垂れ壁等に置き換えて下さい。" & vbCr & vbCr & _
                                        "尚、置き換えた壁長が、２００ｃｍを超える場合は、" & vbCr & _
                                        "耐力に加算できません。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        If KoTaRen2YChk = True Then MessageBox.Show("２階Ｙ方向腰壁・垂れ壁等が柱を挟んで、連続している所" & vbCr & _
                                        "があります。必ず壁の両端には、耐力壁または準耐力壁が" & vbCr & _
                                        "必要です。" & vbCr & vbCr & _
                                        "例として２連続の場合" & vbCr & _
                                        "中央の柱は削除しないで、片方の壁の始点から、もう一方" & vbCr & _
                                        "の壁の終点まで、１つの腰壁・垂れ壁等に置き換えて下さい。" & vbCr & vbCr & _
                                        "尚、置き換えた壁長が、２００ｃｍを超える場合は、" & vbCr & _
                                        "耐力に加算できません。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        If KoTaRen1NChk = True Then MessageBox.Show("１階斜め方向腰壁・垂れ壁等が柱を挟んで、連続している所" & vbCr & _
                                        "があります。必ず壁の両端には、耐力壁または準耐力壁が" & vbCr & _
                                        "必要です。" & vbCr & vbCr & _
                                        "例として２連続の場合" & vbCr & _
                                        "中央の柱は削除しないで、片方の壁の始点から、もう一方" & vbCr & _
                                        "の壁の終点まで、１つの腰壁・垂れ壁等に置き換えて下さい。" & vbCr & vbCr & _
                                        "尚、置き換えた壁長が、２００ｃｍを超える場合は、" & vbCr & _
                                        "耐力に加算できません。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        If KoTaRen2NChk = True Then MessageBox.Show("２階斜め方向腰壁・垂れ壁等が柱を挟んで、連続している所" & vbCr & _
                                        "があります。必ず壁の両端には、耐力壁または準耐力壁が" & vbCr & _
                                        "必要です。" & vbCr & vbCr & _
                                        "例として２連続の場合" & vbCr & _
                                        "中央の柱は削除しないで、片方の壁の始点から、もう一方" & vbCr & _
                                        "の壁の終点まで、１つの腰壁・垂れ壁等に置き換えて下さい。" & vbCr & vbCr & _
                                        "尚、置き換えた壁長が、２００ｃｍを超える場合は、" & vbCr & _
                                        "耐力に加算できません。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

Misyori:
        ' DoEvents lets pending messages run so the UI repaints before the long calculations
        ' start.
        System.Windows.Forms.Application.DoEvents()            'ここを追加

        ' Input panels and the drawing board are disabled. The progress panel then advances in
        ' steps of about 10 as each calculation finishes.
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        main_bord.Enabled = False
        ProgressBar進捗.Value = 0
        Panel進捗.Visible = True
        ProgressBar進捗.Value = 10
        Label進捗.Text = "印刷の準備中"
        System.Windows.Forms.Application.DoEvents()            'ここを追加

        '床面積を自動的に、求めて表示する

        If YukaMensekiSanteiCHK = False Then YukaMensekiSantei()
        ' Floor area is recalculated only when its flag is False, but the directly entered floor
        ' areas are applied every time.
        TyokuNyuryokuYukaMenseki()
        ProgressBar進捗.Value = 20

        ' Wall quantity is recalculated only when its flag is False. Progress moves to 30 only
        ' when it runs, and the same applies to the 50 step below.
        If KabeRyoSanteiCHK = False Then
            KabeRyoSantei()
            ProgressBar進捗.Value = 30
        End If

        '壁量計算１

        If JUNKabeRyoSanteiCHK = False Then
            JUNKabeRyoSantei()
            ProgressBar進捗.Value = 50
        End If

        '建物の重量を求める

        JusokuKoyauraMenseki()

        ' Weight calculation starts here: small-roof-back area, balcony areas and per-story areas,
        ' each followed by a progress step.
        ProgressBar進捗.Value = 60

        JusokuBalconyMenseki()
        JusokuBal3Menseki()

        ProgressBar進捗.Value = 70

        JusokuKAIBETUMenseki()

        ProgressBar進捗.Value = 80

        ' The two ratios are calculated after the areas, just before the corner-wall pass.
        TyokkaRitu()

        TyokkaHasiraRitu()

        ProgressBar進捗.Value = 90

        '準耐力壁等の仮算出

        SumibuKABE()

        ' Through-post and belt-beam checks run only for Kaidate 1 when either grade is above 1.
        If (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And Kaidate = 1 Then 通し柱胴差()

        Cursor.Current = Cursors.Default

        ' A story with more than 60 rooms gets a warning that it cannot be printed, but the
        ' calculation result is kept and insatu still opens.
        If YukaMaisu(1) > 60 Then MessageBox.Show("１階の部屋数が、" & "<" & YukaMaisu(1) & "> で 60 を超えました。" _
                                                        & vbCr & "" & vbCr & _
                                                        "計算できても、印刷できませんので、減らしてください。", "注意",
                                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        If YukaMaisu(2) > 60 Then MessageBox.Show("２階の部屋数が、" & "<" & YukaMaisu(2) & "> で 60 を超えました。" _
                                                        & vbCr & "" & vbCr & _
                                                        "計算できても、印刷できませんので、減らしてください。", "注意",
                                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        If YukaMaisu(3) > 60 Then MessageBox.Show("３階の部屋数が、" & "<" & YukaMaisu(3) & "> で 60 を超えました。" _
                                                        & vbCr & "" & vbCr & _
                                                        "計算できても、印刷できませんので、減らしてください。", "注意",
                                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Cursor.Current = Cursors.Default

        ' insatu is shown modelessly. The menus and panels disabled above stay disabled when this
        ' handler returns.
        insatu.Show()
        Exit Sub

' Entered only by the GoTo after TatemonogaiDataChk. Zeroing all ten fields means the checks
' before the warnings pass only if hozoncheck has set them again.
Zenhan:
        HozonkakuninChk1 = 0
        HozonkakuninChk2 = 0
        HozonkakuninChk3 = 0
        HozonkakuninChk4 = 0
        HozonkakuninChk5 = 0
        HozonkakuninChk6 = 0
        HozonkakuninChk7 = 0
        HozonkakuninChk8 = 0
        HozonkakuninChk9 = 0
        HozonkakuninChk0 = 0
        GoTo hozoncheck
    End Sub
End Class
