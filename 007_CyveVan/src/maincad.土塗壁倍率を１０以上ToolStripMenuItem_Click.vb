' Event handlers for the CAD main form cover four jobs: reloading and saving the room-name list
' file, restoring or locking the main controls around side panels and forms, toggling menu options
' held in shared flags, and rewriting per-row values in CadData. The handlers share form-level
' state such as fileNO, LineCount, CadData, WorkStyle and several Boolean flags. File work follows
' a fixed order: check with Dir, take a number from FreeFile, open, read or write, then close. The
' menu toggles test a menu item's Checked state on entry and set it themselves, so the branch
' taken is the opposite of the state they leave.
Option Explicit On
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.Strings

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds List室名一覧 from 室名一覧.DAT in KihonFolder. The list ends up as a blank entry, one entry
    ''' per file line, then "Bal" and another blank. For example, a file holding lines A and B
    ''' yields "", A, B, "Bal", "".
    ''' </summary>
    Private Sub 室名リストの再読込ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        ' Any runtime error from here on jumps to chk1, so a read failure part-way leaves whatever
        ' items were already added.
        On Error GoTo chk1

        ' The list is cleared before the existence check, so a missing file leaves it empty.
        List室名一覧.Items.Clear()

        If Dir(KihonFolder & "\室名一覧.DAT") = "" Then '室名一覧.DATファイルが存在しない
            MessageBox.Show("アプリケーションのフォルダ内を、検索しましたが、" & vbCr & vbCr & "「室名一覧.DAT」のファイルがありません。" & vbCr & vbCr & "必ず、同ファイルを、アプリと同じフォルダに、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        fileNO = FreeFile()
        ' fileNO is a shared field, and FreeFile gives a number not currently in use.
        FileOpen(fileNO, KihonFolder & "\室名一覧.DAT", OpenMode.Input)

        List室名一覧.Items.Add("")
        ' LineInput reads one line per pass, and EOF ends the loop, so an empty file adds nothing
        ' between the leading blank and "Bal".
        Do Until EOF(fileNO)
            List室名一覧.Items.Add(LineInput(fileNO))
        Loop
        FileClose(fileNO)

        List室名一覧.Items.Add("Bal")
        List室名一覧.Items.Add("")

        Exit Sub

chk1:   '「室名一覧.DAT」ファイルが壊れている

        ' The file number is released before the message box, so the file is not left open while
        ' the dialog is showing.
        FileClose(fileNO)
        MessageBox.Show("「室名一覧.DAT」のファイルが、壊れている可能性があります。" & vbCr & vbCr & "一旦フォルダから削除し、新しい「室名一覧.DAT」を、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    ''' <summary>
    ''' Both the save and the back button of the room-name edit panel come here. Only the button
    ''' whose Tag is 100 saves; either button then restores the main menus and controls and hides
    ''' the panel.
    ''' </summary>
    Private Sub Button部屋名編集_Click(sender As System.Object, e As System.EventArgs) Handles Button部屋名編集設定.Click, Button部屋名編集戻る.Click

        Dim ans1 As String = ""
        Dim A_File As String = ""


        ' sender is typed Object, so Tag is read late-bound and compared as a number.
        If sender.tag = 100 Then   '設定ボタン


            ' The default button is No (Button2), so pressing Enter cancels the save, and the
            ' panel stays open with nothing written.
            If MessageBox.Show("編集を保存します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

            A_File = KihonFolder & "\室名一覧.DAT"

            ans1 = Dir(A_File)
            If ans1 <> "" Then
                ' An existing file is deleted before it is written. HozonHenkoChk2 chooses
                ' File.Delete or Kill for this.
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(A_File)
                Else
                    Kill(A_File)
                End If
            End If

            fileNO = FreeFile()
            ' OpenMode.Output creates the file again, and Print writes the whole text box contents
            ' as the new list file.
            FileOpen(fileNO, A_File, OpenMode.Output)
            Print(fileNO, Text部屋名編集.Text)
            FileClose(fileNO)

            ' After saving, the list is cleared and refilled by 室名一覧ファイル２. It then gets the same
            ' trailing "Bal" and blank entries that the reload handler appends.
            List室名一覧.Items.Clear()

            室名一覧ファイル２()
            List室名一覧.Items.Add("Bal")
            List室名一覧.Items.Add("")

        End If


        'メニュー
        ファイルToolStripMenuItem.Enabled = True
        ' The load-history menu is re-enabled only when KOJIFOLDACount is positive, so with no
        ' history it stays as it was.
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

        ' Pending window messages are processed here, so the menu changes take effect before the
        ' panels are re-enabled.
        Application.DoEvents()

        Panel入力状態.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        Button接合金物一覧.Enabled = True

        ToolStrip1.Enabled = True
        main_bord.Enabled = True

        ' Hiding the edit panel is the last step, after every control it blocked has been enabled
        ' again.
        Panel部屋名編集.Visible = False

    End Sub

    ''' <summary>
    ''' The two menu items act as a pair of options. Tag 1 checks the first item and sets
    ''' L1HasiraCHK to True, and tag 2 does the reverse. Any other tag leaves both items and the
    ''' flag unchanged.
    ''' </summary>
    Private Sub Ｌ１１階中柱２階出隅柱_Click(sender As System.Object, e As System.EventArgs) Handles Ｌ１１０ToolStripMenuItem.Click, Ｌ１１２ToolStripMenuItem.Click

        Select Case sender.tag
            Case 1

                Ｌ１１０ToolStripMenuItem.Checked = True
                Ｌ１１２ToolStripMenuItem.Checked = False

                L1HasiraCHK = True


            Case 2

                Ｌ１１０ToolStripMenuItem.Checked = False
                Ｌ１１２ToolStripMenuItem.Checked = True

                L1HasiraCHK = False

        End Select

    End Sub

    ''' <summary>
    ''' Switches the option on or off. Switching it off also remaps column 10 of CadData rows whose
    ''' column 0 is 4, and it asks for confirmation in both directions.
    ''' </summary>
    Private Sub 土塗壁倍率を１０以上ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 土塗壁倍率を１０以上ToolStripMenuItem.Click

        If 土塗壁倍率を１０以上ToolStripMenuItem.Checked Then

            Dim i, chkNO2 As Integer

            ' With no rows at all, the scan and the prompt are skipped, and only the flag and the
            ' check mark are cleared at chk0.
            If LineCount = 0 Then
                GoTo chk0
            End If

            ' chkNO2 starts at 0 as an Integer default and becomes 1 at the first row whose column
            ' 0 is 4.
            For i = 1 To LineCount  ' 壁の数だけ
                If CadData(i, 0) = 4 Then
                    chkNO2 = 1
                    Exit For
                End If
            Next
            ' With no matching row, control goes straight to chk0. Otherwise the list for the
            ' current WorkStyle range is redrawn first: 8–17 only when KabeNyuryokujiSiyouChk is
            ' set, 34 clears and hides ListBox8, and 25–30 and 40–59 call their own routines.
            If chkNO2 = 0 Then
                GoTo chk0
            End If

            '壁仕様リスト再表示

            If WorkStyle >= 8 And WorkStyle <= 17 Then
                If KabeNyuryokujiSiyouChk Then
                    リスト８表示()
                End If
            ElseIf WorkStyle = 34 Then '基礎伏図
                ListBox8.Items.Clear()
                ListBox8.Visible = False
            ElseIf WorkStyle >= 25 And WorkStyle <= 30 Then
                リスト８２表示()
            ElseIf WorkStyle >= 40 And WorkStyle <= 59 Then
                リスト８１表示()
            End If

            ' This prompt comes after the list redraw, so answering No keeps the option on but
            ' leaves the redrawn list in place.
            If MessageBox.Show("「土塗壁倍率1.0以上」の仕様で書き替えられた内容を、" & vbCr & _
                               "一般仕様に戻します。" & vbCr & _
                               "個々の壁倍率は、変更しません。" & vbCr & _
                               "意図しない内容でしたら、軸組図で変更できます。" & vbCr & vbCr & _
                               "「土塗壁倍率1.0以上」の仕様を使用しない内容に変更しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If



            Dim i2 As Integer
            ' For each qualifying row, the value in column 9 picks the set of column 10 codes that
            ' are kept. Any other code is replaced by a single fallback for that column 9 value.
            For i2 = 1 To LineCount  ' 壁の数だけ
                If CadData(i2, 0) = 4 Then

                    If CadData(i2, 9) = 1 Then
                        If CadData(i2, 10) = 1 Or _
                           CadData(i2, 10) = 2 Or _
                           CadData(i2, 10) = 4 Then
                            ' chk1 is the label at the bottom of the loop body, so a kept code
                            ' jumps straight to the next row.
                            GoTo chk1
                        End If
                        CadData(i2, 10) = 1

                    ElseIf CadData(i2, 9) = 1.5 Then
                        If CadData(i2, 10) = 1 Or _
                           CadData(i2, 10) = 2 Or _
                           CadData(i2, 10) = 4 Or _
                           CadData(i2, 10) = 5 Or _
                           CadData(i2, 10) = 6 Or _
                           CadData(i2, 10) = 8 Then
                            GoTo chk1
                        End If
                        CadData(i2, 10) = 1

                    ElseIf CadData(i2, 9) = 2 Then
                        If CadData(i2, 10) = 1 Or _
                           CadData(i2, 10) = 2 Or _
                           CadData(i2, 10) = 3 Or _
                           CadData(i2, 10) = 4 Or _
                           CadData(i2, 10) = 5 Or _
                           CadData(i2, 10) = 6 Or _
                           CadData(i2, 10) = 8 Then
                            GoTo chk1
                        End If
                        CadData(i2, 10) = 1

                    ElseIf CadData(i2, 9) = 2.5 Then
                        ' For example, a row with column 9 equal to 2.5 and column 10 equal to 3
                        ' is not in 4–10, so it becomes 4. The same row with column 10 equal to 7
                        ' is kept.
                        If CadData(i2, 10) = 4 Or _
                           CadData(i2, 10) = 5 Or _
                           CadData(i2, 10) = 6 Or _
                           CadData(i2, 10) = 7 Or _
                           CadData(i2, 10) = 8 Or _
                           CadData(i2, 10) = 9 Or _
                           CadData(i2, 10) = 10 Then
                            GoTo chk1
                        End If
                        CadData(i2, 10) = 4

                    ElseIf CadData(i2, 9) = 3 Then
                        If CadData(i2, 10) = 1 Or _
                           CadData(i2, 10) = 2 Or _
                           CadData(i2, 10) = 3 Or _
                           CadData(i2, 10) = 4 Or _
                           CadData(i2, 10) = 8 Or _
                           CadData(i2, 10) = 9 Or _
                           CadData(i2, 10) = 10 Or _
                           CadData(i2, 10) = 12 Or _
                           CadData(i2, 10) = 13 Or _
                           CadData(i2, 10) = 14 Or _
                           CadData(i2, 10) = 15 Then
                            GoTo chk1
                        End If
                        CadData(i2, 10) = 1

                    ElseIf CadData(i2, 9) = 3.5 Then
                        If CadData(i2, 10) = 5 Or _
                           CadData(i2, 10) = 6 Or _
                           CadData(i2, 10) = 7 Or _
                           CadData(i2, 10) = 8 Or _
                           CadData(i2, 10) = 9 Or _
                           CadData(i2, 10) = 10 Or _
                           CadData(i2, 10) = 12 Or _
                           CadData(i2, 10) = 13 Or _
                           CadData(i2, 10) = 14 Or _
                           CadData(i2, 10) = 15 Or _
                           CadData(i2, 10) = 16 Or _
                           CadData(i2, 10) = 17 Then
                            GoTo chk1
                        End If
                        CadData(i2, 10) = 5

                    ElseIf CadData(i2, 9) = 4 Then
                        If CadData(i2, 10) = 3 Or _
                           CadData(i2, 10) = 4 Or _
                           CadData(i2, 10) = 8 Or _
                           CadData(i2, 10) = 9 Or _
                           CadData(i2, 10) = 10 Or _
                           CadData(i2, 10) = 11 Or _
                           CadData(i2, 10) = 12 Or _
                           CadData(i2, 10) = 13 Or _
                           CadData(i2, 10) = 14 Or _
                           CadData(i2, 10) = 15 Or _
                           CadData(i2, 10) = 16 Or _
                           CadData(i2, 10) = 17 Then
                            GoTo chk1
                        End If
                        CadData(i2, 10) = 3

                    ElseIf CadData(i2, 9) = 4.5 Then
                        If CadData(i2, 10) = 7 Or _
                           CadData(i2, 10) = 8 Or _
                           CadData(i2, 10) = 9 Or _
                           CadData(i2, 10) = 10 Or _
                           CadData(i2, 10) = 11 Or _
                           CadData(i2, 10) = 12 Or _
                           CadData(i2, 10) = 13 Then
                            GoTo chk1
                        End If
                        CadData(i2, 10) = 7

                    ElseIf CadData(i2, 9) = 5 Then
                        If CadData(i2, 10) = 3 Or _
                           CadData(i2, 10) = 4 Or _
                           CadData(i2, 10) = 8 Or _
                           CadData(i2, 10) = 9 Or _
                           CadData(i2, 10) = 10 Or _
                           CadData(i2, 10) = 11 Or _
                           CadData(i2, 10) = 12 Or _
                           CadData(i2, 10) = 13 Or _
                           CadData(i2, 10) = 14 Or _
                           CadData(i2, 10) = 15 Or _
                           CadData(i2, 10) = 18 Then
                            GoTo chk1
                        End If
                        ' Column 9 values not listed in this chain, such as 0.5, leave column 10
                        ' unchanged.
                        CadData(i2, 10) = 3

                    End If
chk1:
                End If
            Next

' Every path that switches the option off reaches this point, including the ones that skip the
' scan.
chk0:
            土塗壁倍率を１０以上ToolStripMenuItem.Checked = False

            TutiKABEBairituChk = False

            ' If any of the nine wall radio buttons is checked while Group壁仕様 is hidden, the group
            ' is shown again with Radio壁仕様1 selected.
            If (RadioButton壁10.Checked Or RadioButton壁15.Checked Or RadioButton壁20.Checked Or _
                RadioButton壁25.Checked Or RadioButton壁30.Checked Or RadioButton壁35.Checked Or _
                RadioButton壁40.Checked Or RadioButton壁45.Checked Or RadioButton壁50.Checked) And Not Group壁仕様.Visible Then
                Group壁仕様.Visible = True
                Radio壁仕様1.Checked = True
            End If

        Else    '「土塗壁倍率を１０以上」を選択した

            ' The default here is Yes. Answering No exits with the flag and the check mark
            ' unchanged.
            If MessageBox.Show("「土塗壁倍率1.0以上」の仕様が、使用可能となります。" & vbCr & _
                                "壁入力で表示されていた「壁仕様」枠は、表示しません。" & vbCr & _
                                "軸組図でのみ、仕様を変更できます。" & vbCr & vbCr & _
                               "「土塗壁倍率1.0以上」の仕様を使用しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' ListBox8 is cleared and hidden only for WorkStyle 8–17. Other modes keep their list.
            If WorkStyle >= 8 And WorkStyle <= 17 Then
                ListBox8.Items.Clear()
                ListBox8.Visible = False
            End If

            土塗壁倍率を１０以上ToolStripMenuItem.Checked = True

            TutiKABEBairituChk = True


            ' Hiding the group also resets the selection to Radio壁仕様1, which matches the state the
            ' off path restores.
            If Group壁仕様.Visible Then
                Group壁仕様.Visible = False
                Radio壁仕様1.Checked = True
            End If

        End If
    End Sub


    ''' <summary>
    ''' Switches TutinuriKABEChk and the check mark together without asking, then reports the new
    ''' display mode in an information box.
    ''' </summary>
    Private Sub 壁倍率05を土塗壁ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 壁倍率05を土塗壁ToolStripMenuItem.Click

        If 壁倍率05を土塗壁ToolStripMenuItem.Checked Then  '土壁で表示する　⇒　木摺仕上げに変更

            TutinuriKABEChk = False
            壁倍率05を土塗壁ToolStripMenuItem.Checked = False
            MessageBox.Show("壁倍率0.5の壁を" & vbCr & _
                             "木摺壁として、表示します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Else


            TutinuriKABEChk = True
            壁倍率05を土塗壁ToolStripMenuItem.Checked = True
            MessageBox.Show("壁倍率0.5の壁を" & vbCr & _
                            "土塗壁として、表示します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        End If

    End Sub

    ''' <summary>
    ''' Does nothing when LineCount is 0. Otherwise it disables the main menus, panels, toolbar and
    ''' main_bord, then opens SetugoKekka.
    ''' </summary>
    Private Sub 入力内容一覧ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 入力内容一覧ToolStripMenuItem.Click

        '接合部補強方法一覧

        If LineCount = 0 Then
            Exit Sub
        End If


        'メニュー
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False

        ' Lets the disabled menu state be drawn before the remaining controls are locked.
        Application.DoEvents()

        Panel入力状態.Enabled = False


        GroupBox1.Enabled = False
        GroupBox2.Enabled = False


        ToolStrip1.Enabled = False
        main_bord.Enabled = False

        ' KekkaFormChk is set before Show, so it already holds 3 when SetugoKekka opens. Show is
        ' modeless, so this handler returns while that form stays open.
        KekkaFormChk = 3
        SetugoKekka.Show()

    End Sub


End Class
