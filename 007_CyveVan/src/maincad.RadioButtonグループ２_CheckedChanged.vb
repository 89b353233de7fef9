' Turns a click on any of the drawing-tool radio buttons into the form's current edit mode. On
' each CheckedChanged it first resets shared state: every tool button goes back to Standard style,
' half-entered input and helper panels are cleared, menus are re-enabled or disabled, and
' selections are dropped. It then reads the sender's Tag and, in one Select Case, sets WorkStyle,
' mode-specific flags, status prompts and any helper group or list. Most cases end with a redraw.
' The wall, semi-wall and special-wall cases GoTo the shared Jump26 tail, which fills ListBox8 for
' the chosen wall type before redrawing. Cases that open OffsetBord, zokuseihensyu or 属性編集 lock
' parts of the UI and leave early.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves every radio button in its Handles list. A RadioButton raises
    ''' CheckedChanged both when it becomes checked and when it becomes unchecked, so one switch of
    ''' tool normally runs this handler twice. The shared reset runs on both passes; only the pass
    ''' for the newly checked button gets past its case guard.
    ''' </summary>
    Private Sub RadioButtonグループ２_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        RadioButton境界線.CheckedChanged, RadioButton床面積ライン.CheckedChanged, _
        RadioButton屋根ライン.CheckedChanged, RadioButtonバルライン.CheckedChanged, RadioButton小屋裏ライン.CheckedChanged, _
        RadioButton外壁ライン.CheckedChanged, RadioButton内壁ライン.CheckedChanged, RadioButton選択2.CheckedChanged, RadioButton計測.CheckedChanged, _
        RadioButton三角編集.CheckedChanged, RadioButton特殊A.CheckedChanged, RadioButton特殊B.CheckedChanged, RadioButton特殊C.CheckedChanged, _
        RadioButton特殊D.CheckedChanged, RadioButton特殊E.CheckedChanged, RadioButton特殊F.CheckedChanged, RadioButton特殊G.CheckedChanged, _
        RadioButton特殊H.CheckedChanged, RadioButton特殊I.CheckedChanged, RadioButton特殊J.CheckedChanged, RadioButton特殊K.CheckedChanged, _
        RadioButton特殊L.CheckedChanged, RadioButton特殊M.CheckedChanged, RadioButton特殊N.CheckedChanged, RadioButton特殊O.CheckedChanged, _
        RadioButton特殊P.CheckedChanged, RadioButton特殊Q.CheckedChanged, RadioButton特殊R.CheckedChanged, RadioButton特殊S.CheckedChanged, _
        RadioButton特殊T.CheckedChanged, _
        RadioButton入接金物.CheckedChanged, RadioButton補助線.CheckedChanged, RadioButton単線削除.CheckedChanged, RadioButtonエリア削除.CheckedChanged, _
        RadioButton四角床.CheckedChanged, RadioButton移動.CheckedChanged, RadioButton選択.CheckedChanged, RadioButton複写.CheckedChanged, _
        RadioButton三角床.CheckedChanged, RadioButton壁05.CheckedChanged, RadioButton壁10.CheckedChanged, RadioButton壁15.CheckedChanged, _
        RadioButton壁20.CheckedChanged, RadioButton壁25.CheckedChanged, RadioButton壁30.CheckedChanged, RadioButton壁35.CheckedChanged, _
        RadioButton壁40.CheckedChanged, RadioButton壁45.CheckedChanged, RadioButton壁50.CheckedChanged, RadioButton平行複写.CheckedChanged, _
        RadioButton単柱.CheckedChanged, RadioButton梁配置.CheckedChanged, RadioButtonＸ方向.CheckedChanged, RadioButtonＹ方向.CheckedChanged, _
        RadioButton通し柱.CheckedChanged, RadioButton出隅柱.CheckedChanged, RadioButton多角入力.CheckedChanged, RadioButton火打.CheckedChanged, _
        RadioButton準壁1.CheckedChanged, RadioButton準壁2.CheckedChanged, RadioButton準壁3.CheckedChanged, RadioButton準壁4.CheckedChanged, _
        RadioButton準壁5.CheckedChanged, RadioButton準壁6.CheckedChanged, RadioButton特殊壁.CheckedChanged, RadioButton数値入力.CheckedChanged, _
        RadioButton制震金具.CheckedChanged, _
        RadioButton耐壁線.CheckedChanged


        ' S is a display-scale multiplier taken from HyojiKakudairitu: level 1 gives 1, 2 gives
        ' 1.25, 3 gives 1.5, 4 gives 1.75 and 5 gives 2, that is 1 + 0.25 × (level − 1). Any other
        ' level leaves S at 0. Within this handler S is read only by the single-column case, where
        ' it scales typed offsets into drawing coordinates.
        Dim S As Single
        S = 0
        If HyojiKakudairitu = 1 Then
            S = 1
        ElseIf HyojiKakudairitu = 2 Then
            S = 1.25
        ElseIf HyojiKakudairitu = 3 Then
            S = 1.5
        ElseIf HyojiKakudairitu = 4 Then
            S = 1.75
        ElseIf HyojiKakudairitu = 5 Then
            S = 2
        End If
        ' While ToolStrip概要 is checked the handler returns at once. No reset, mode change or
        ' redraw happens, so WorkStyle keeps its previous value.
        If ToolStrip概要.Checked = True Then Exit Sub
        ' The wait cursor covers the reset and redraw below. The normal endings of this handler
        ' set the default cursor back.
        Cursor.Current = Cursors.WaitCursor
        ' Each tool button is put back to Standard style here. The case that accepts the new tool
        ' then sets only its own button to Popup, so the chosen tool is the one that looks
        ' pressed. A button added to the Handles list also needs a line in this block, or it would
        ' keep the Popup look after another tool is chosen.
        RadioButton選択.FlatStyle = FlatStyle.Standard
        RadioButton補助線.FlatStyle = FlatStyle.Standard
        RadioButton単線削除.FlatStyle = FlatStyle.Standard
        RadioButtonエリア削除.FlatStyle = FlatStyle.Standard
        RadioButton移動.FlatStyle = FlatStyle.Standard
        RadioButton複写.FlatStyle = FlatStyle.Standard
        RadioButton平行複写.FlatStyle = FlatStyle.Standard
        RadioButton耐壁線.FlatStyle = FlatStyle.Standard
        RadioButton三角床.FlatStyle = FlatStyle.Standard
        RadioButton四角床.FlatStyle = FlatStyle.Standard
        RadioButton壁05.FlatStyle = FlatStyle.Standard
        RadioButton壁10.FlatStyle = FlatStyle.Standard
        RadioButton壁15.FlatStyle = FlatStyle.Standard
        RadioButton壁20.FlatStyle = FlatStyle.Standard
        RadioButton壁25.FlatStyle = FlatStyle.Standard
        RadioButton壁30.FlatStyle = FlatStyle.Standard
        RadioButton壁35.FlatStyle = FlatStyle.Standard
        RadioButton壁40.FlatStyle = FlatStyle.Standard
        RadioButton壁45.FlatStyle = FlatStyle.Standard
        RadioButton壁50.FlatStyle = FlatStyle.Standard
        RadioButton単柱.FlatStyle = FlatStyle.Standard
        RadioButton梁配置.FlatStyle = FlatStyle.Standard
        RadioButtonＸ方向.FlatStyle = FlatStyle.Standard
        RadioButtonＹ方向.FlatStyle = FlatStyle.Standard
        RadioButton通し柱.FlatStyle = FlatStyle.Standard
        RadioButton出隅柱.FlatStyle = FlatStyle.Standard
        RadioButton多角入力.FlatStyle = FlatStyle.Standard
        RadioButton火打.FlatStyle = FlatStyle.Standard
        RadioButton準壁1.FlatStyle = FlatStyle.Standard
        RadioButton準壁2.FlatStyle = FlatStyle.Standard
        RadioButton準壁3.FlatStyle = FlatStyle.Standard
        RadioButton準壁4.FlatStyle = FlatStyle.Standard
        RadioButton準壁5.FlatStyle = FlatStyle.Standard
        RadioButton準壁6.FlatStyle = FlatStyle.Standard
        RadioButton特殊壁.FlatStyle = FlatStyle.Standard
        RadioButton数値入力.FlatStyle = FlatStyle.Standard
        RadioButton入接金物.FlatStyle = FlatStyle.Standard
        RadioButton制震金具.FlatStyle = FlatStyle.Standard
        RadioButton特殊A.FlatStyle = FlatStyle.Standard
        RadioButton特殊B.FlatStyle = FlatStyle.Standard
        RadioButton特殊C.FlatStyle = FlatStyle.Standard
        RadioButton特殊D.FlatStyle = FlatStyle.Standard
        RadioButton特殊E.FlatStyle = FlatStyle.Standard
        RadioButton特殊F.FlatStyle = FlatStyle.Standard
        RadioButton特殊G.FlatStyle = FlatStyle.Standard
        RadioButton特殊H.FlatStyle = FlatStyle.Standard
        RadioButton特殊I.FlatStyle = FlatStyle.Standard
        RadioButton特殊J.FlatStyle = FlatStyle.Standard
        RadioButton特殊K.FlatStyle = FlatStyle.Standard
        RadioButton特殊L.FlatStyle = FlatStyle.Standard
        RadioButton特殊M.FlatStyle = FlatStyle.Standard
        RadioButton特殊N.FlatStyle = FlatStyle.Standard
        RadioButton特殊O.FlatStyle = FlatStyle.Standard
        RadioButton特殊P.FlatStyle = FlatStyle.Standard
        RadioButton特殊Q.FlatStyle = FlatStyle.Standard
        RadioButton特殊R.FlatStyle = FlatStyle.Standard
        RadioButton特殊S.FlatStyle = FlatStyle.Standard
        RadioButton特殊T.FlatStyle = FlatStyle.Standard
        RadioButton三角編集.FlatStyle = FlatStyle.Standard
        RadioButton計測.FlatStyle = FlatStyle.Standard
        RadioButton選択2.FlatStyle = FlatStyle.Standard
        RadioButton床面積ライン.FlatStyle = FlatStyle.Standard
        RadioButton屋根ライン.FlatStyle = FlatStyle.Standard
        RadioButtonバルライン.FlatStyle = FlatStyle.Standard
        RadioButton小屋裏ライン.FlatStyle = FlatStyle.Standard
        RadioButton外壁ライン.FlatStyle = FlatStyle.Standard
        RadioButton内壁ライン.FlatStyle = FlatStyle.Standard
        RadioButton境界線.FlatStyle = FlatStyle.Standard
        ' ListBox8 is hidden and narrowed to 200 on every change. The shared tail shows it again
        ' for wall types, and the special-wall cases A to T widen it to 430 before jumping there.
        ListBox8.Visible = False
        Dim i As Integer
        ListBox8.Width = 200
        ' RadioButton単線削除 and RadioButton三角編集 are re-enabled here because the Tag 27 case disables
        ' them. Leaving that mode therefore restores them on the next change.
        RadioButton単線削除.Enabled = True
        Panel属性移動.Visible = False
        Button属性移動設定.Visible = True
        ' ToolStrip1 is re-enabled in case an earlier mode, such as the parallel-copy or edit
        ' dialog path, disabled it.
        ToolStrip1.Enabled = True
        SiyoYomikomiChk = False
        RadioButton三角編集.Enabled = True
        '↓↓↓材判-----------------------------------------------
        LabelＸ座標D.Text = "0"
        LabelＹ座標D.Text = "0"
        LabelＹ座標D.ForeColor = Color.Black
        ' The event fires after the check state has changed, so these tests see the new tool.
        ' List室名一覧 stays as it is only while the triangle floor, the rectangle floor, or (in mode
        ' 0) the polygon tool is checked. Every other tool hides it.
        If RadioButton三角床.Checked = True Or RadioButton四角床.Checked = True Or (WorkSentakuSyile = 0 And RadioButton多角入力.Checked) Then
        Else
            List室名一覧.Visible = False
        End If
        ' WorkStyle still holds the previous mode here, because the Select below sets the new one.
        ' If a move (4) or copy (5) was waiting for its base point, as shown by that exact status
        ' text, ToriyameIdoCopy runs before the switch and the attribute panel is hidden. The test
        ' compares the literal prompt string, so it has to match the text that the move and copy
        ' code shows.
        If (WorkStyle = 4 Or WorkStyle = 5) And ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック" Then
            ToriyameIdoCopy()
            Panel属性移動.Visible = False
        End If
        ' drawFlag, ItijiDataCount, IdoHukusyaChk, HeikoHukusyaChk, SankakuChk and TaPointChk go
        ' back to their start values. The new tool therefore begins without counts or flags left
        ' over from the old one.
        drawFlag = False
        ItijiDataCount = 0
        IdoHukusyaChk = False
        HeikoHukusyaChk = False
        SankakuChk = 0
        TaPointChk = 0
        ' The board cursor is set back to the default arrow whatever the previous tool had set.
        main_bord.Cursor = Cursors.Default
        ' Both overlay panels are placed at the top-left corner of main_bord. Panel計測 is hidden
        ' here, and within this handler only the measure case (Tag 111) makes it visible.
        Panel属性移動.Left = main_bord.Left
        Panel属性移動.Top = main_bord.Top
        Panel計測.Left = main_bord.Left
        Panel計測.Top = main_bord.Top
        Panel計測.Visible = False
        属性編集ToolStripMenuItem.Enabled = False
        ' The menu items around this line are disabled on every mode change, and ToolStrip再表示 is
        ' enabled. The edit case (Tag 20) turns ToolStrip再表示 off again.
        ToolStrip再表示.Enabled = True
        前に戻すToolStripMenuItem.Enabled = False
        前に戻す２ToolStripMenuItem.Enabled = False
        前に戻す３ToolStripMenuItem.Enabled = False
        表示座標範囲線表示ToolStripMenuItem.Enabled = True
        ' The wall-spec, wall-kind and special-wall groups are all hidden. Only the wall cases
        ' that need one show it again. The two display menu items next to this line are re-enabled
        ' because the Tag 300 and Tag 21 cases check and lock them.
        Group特壁倍率.Visible = False : Group特筋かい.Visible = False : Group壁種類.Visible = False : Group壁仕様.Visible = False
        補助線表示ToolStripMenuItem.Enabled = True
        '↑↑↑材判-----------------------------------------------
        If WorkSentakuSyile = 1 And Kaidate < 2 And SinCount > 0 And Button接合金物一覧.Visible = False Then
            ' The loop and labels act as a search. The first SinData row whose column 7 equals 2
            ' jumps to Jump24; finishing the loop without a match jumps over it to Jump25. The
            ' block runs only in WorkSentakuSyile 1, with Kaidate below 2, at least one axis, and
            ' the button still hidden. Example: with SinCount 3 and row 2 holding 2 in column 7,
            ' control reaches Jump24 on the second pass.
            For i = 1 To SinCount
                If SinData(i, 7) = 2 Then GoTo Jump24
            Next
            GoTo Jump25
Jump24:
            ' On a match the button is shown unless Check枠組壁工法 is checked. Nothing in this handler
            ' hides it again, so once shown it stays visible for later changes.
            If Check枠組壁工法.Checked = False Then
                Button接合金物一覧.Visible = True
            Else
            End If
        End If
Jump25:
        ' DataSeiri runs on each change, after the reset flags are cleared and before any case
        ' below reads or alters the data arrays.
        DataSeiri()

        '******選択軸名クリア**********
        TansenSentakuKaijo()
        ' Point and beam selections are cleared after the line selection, so no selection from the
        ' old tool carries into the new one.
        TenSentakuKaijo()
        HariSentakuKaijo()
        ' Focus moves here only when SaisyoChk is set: to sub_bord while DXF_HyojiChk is on,
        ' otherwise to main_bord if FocusCHK is set. The normal endings below focus main_bord
        ' again anyway.
        If SaisyoChk = True Then
            If DXF_HyojiChk = True Then
                sub_bord.Focus()
            ElseIf FocusCHK = True Then
                main_bord.Focus()
            End If
        End If
        ' Group壁仕様 goes below GroupBox2 with a 5-pixel gap if it fits above a limit; otherwise it
        ' goes to the right of GroupBox2 at the same top. While Button接合金物一覧 is shown, the limit
        ' is 5 pixels above that button. Example: GroupBox2 Top 100, Height 300 and group Height
        ' 150 need 100 + 300 + 5 + 150 = 555, so the group goes below only if the button's Top is
        ' at least 560.
        If Button接合金物一覧.Visible = True Then
            If GroupBox2.Top + GroupBox2.Height + 5 + Group壁仕様.Height <= Button接合金物一覧.Top - 5 Then
                Group壁仕様.Left = GroupBox2.Left
                Group壁仕様.Top = GroupBox2.Top + GroupBox2.Height + 5
            Else
                Group壁仕様.Left = GroupBox2.Left + GroupBox2.Width
                Group壁仕様.Top = GroupBox2.Top
            End If
        Else
            ' Without the button, the limit is the bottom edge of main_bord. Example: main_bord
            ' Top 50 and Height 500 give 550, which is less than the 555 needed above, so the
            ' group is placed beside GroupBox2.
            If GroupBox2.Top + GroupBox2.Height + 5 + Group壁仕様.Height <= main_bord.Top + main_bord.Height Then
                Group壁仕様.Left = GroupBox2.Left
                Group壁仕様.Top = GroupBox2.Top + GroupBox2.Height + 5
            Else
                Group壁仕様.Left = GroupBox2.Left + GroupBox2.Width
                Group壁仕様.Top = GroupBox2.Top
            End If
        End If
        ' sender is read late-bound as Object, and its Tag chooses the case. Each listed button's
        ' Tag has to hold its case number. A Tag that matches no case skips mode setup and only
        ' gets the redraw after the Select.
        Dim TagiTem As Object = sender.tag
        Select Case TagiTem
            Case 20
                ' Every case starts with this guard. The pass raised for the button being
                ' unchecked exits here, after the shared reset but before changing WorkStyle or
                ' redrawing.
                If RadioButton選択.Checked = False Then Exit Sub
                ' Edit mode is WorkStyle 6. The status prompt is chosen by WorkSentakuSyile. Modes
                ' 5 and 7 have no branch here and keep whatever prompt was showing.
                WorkStyle = 6
                KabeSenyoChk = False
                RadioButton選択.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel3.Text = "編集" : SaisyoChk = True : ToolStrip再表示.Enabled = False
                If WorkSentakuSyile = 1 Then
                    ToolStripStatusLabel1.Text = "　編集壁又は補助線を左クリック　Shift+左クリック：筋かい方向変更"
                ElseIf WorkSentakuSyile = 0 Then
                    ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                ElseIf WorkSentakuSyile = 2 Then
                    ' When axes exist, ToriSinHen records the 任意軸名 menu state before the prompt
                    ' can change it. Answering No checks RadioButtonＸ方向, which raises this event
                    ' again and sets up Tag 42 before this call exits. Answering Yes switches the
                    ' axis-name display to 任意軸名 and unchecks the other two display choices.
                    If SinCount > 0 Then
                        ToolStripStatusLabel1.Text = "　任意軸名を付加する通り芯を左クリック"
                        ToriSinHen = 任意軸名ToolStripMenuItem.Checked
                        If 任意軸名ToolStripMenuItem.Checked = False Then
                            Select Case MessageBox.Show( _
                                "任意軸名表示に切り替えます。" & vbCr & vbCr & "よろしいですか？", _
                                "通芯表示変更", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button1)
                                Case Windows.Forms.DialogResult.No : RadioButtonＸ方向.Checked = True : Exit Sub
                                Case Windows.Forms.DialogResult.Yes : 任意軸名ToolStripMenuItem.Checked = True : 環境設定内容ToolStripMenuItem.Checked = False : デフォルトToolStripMenuItem.Checked = False
                            End Select
                        End If
                        ファイルToolStripMenuItem.Enabled = False : 読込履歴ToolStripMenuItem.Enabled = False
                        編集ToolStripMenuItem.Enabled = False : 通り芯編集ToolStripMenuItem.Enabled = False
                        表示ToolStripMenuItem.Enabled = False : 印刷ToolStripMenuItem.Enabled = False
                        ツールToolStripMenuItem.Enabled = False : 環境設定ToolStripMenuItem.Enabled = False
                        ヘルプToolStripMenuItem.Enabled = False
                        ' DoEvents processes pending window messages, so the menu bar repaints in
                        ' its disabled state before the panels, group boxes and tool strip are
                        ' locked.
                        System.Windows.Forms.Application.DoEvents()
                        Panel入力状態.Enabled = False
                        GroupBox1.Enabled = False : GroupBox2.Enabled = False : Group原点.Enabled = False
                        ToolStrip1.Enabled = False
                        ' Timer1 is started with a 500 ms interval, and zokuseihensyu is opened
                        ' with Show, which does not block. This handler therefore keeps running
                        ' and reaches the redraw after the Select while the menus and panels stay
                        ' locked.
                        Timer1.Enabled = True : Timer1.Interval = 500 : zokuseihensyu.Show()
                    Else
                        MessageBox.Show("通り芯が入力されていないので、選択できません。", _
                        "任意軸名付加", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
                        ' Without any axis the tool cannot be used. After the message the
                        ' X-direction button is checked, which re-enters this handler as Tag 42;
                        ' this call then continues to the redraw.
                        RadioButtonＸ方向.Checked = True
                    End If
                ElseIf WorkSentakuSyile = 3 Then
                    ' The Shift-click hint is added only when TaiSinTokyu or TaiHuTokyu exceeds 1
                    ' and Kaidate is 1.
                    If (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And Kaidate = 1 Then
                        ToolStripStatusLabel1.Text = "　左クリック：編集柱指定　Shift+左クリック：通し柱指定"
                    Else
                        ToolStripStatusLabel1.Text = "　左クリック：編集柱指定"
                    End If
                ElseIf WorkSentakuSyile = 4 Then
                    ToolStripStatusLabel1.Text = "　編集梁を左クリック"
                ElseIf WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                ElseIf WorkSentakuSyile = 8 Then
                    ToolStripStatusLabel1.Text = "　編集床区画を左クリック"
                ElseIf WorkSentakuSyile = 9 Then
                    ToolStripStatusLabel1.Text = "　編集準耐力壁等を左クリック"
                ElseIf WorkSentakuSyile = 10 Then
                    ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                ElseIf WorkSentakuSyile = 11 Then
                    ToolStripStatusLabel1.Text = "　編集床剛性・火打梁を左クリック"
                ElseIf WorkSentakuSyile = 12 Then
                    ToolStripStatusLabel1.Text = "　左クリックで、編集補助線指定"
                ElseIf WorkSentakuSyile = 13 Then
                    ToolStripStatusLabel1.Text = "　編集壁長さを左クリック"
                End If
            Case 21
                ' Auxiliary-line mode is WorkStyle 0.
                If RadioButton補助線.Checked = False Then Exit Sub
                ' WorkLineCount is copied from LineCount only when KabeSenyoChk was false, that is
                ' when coming from a tool that does not set it. Switching between tools that set
                ' KabeSenyoChk keeps the count taken at the first of them. The same guard appears
                ' in the wall, semi-wall and special-wall cases and in numeric input for mode 1.
                WorkStyle = 0 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True : RadioButton補助線.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "補助線"
                ' Modes 7 and 2 give this button a different purpose and return here, skipping the
                ' redraw and the shared tail. Other modes force 補助線表示 on and lock it until the
                ' next reset re-enables it.
                If WorkSentakuSyile = 7 Then
                    ToolStripStatusLabel1.Text = "　消去する部屋線の始点を左クリック"
                    ToolStripStatusLabel2.Text = "部屋線消去" : ToolStripStatusLabel3.Text = "消去線"
                    Exit Sub
                ElseIf WorkSentakuSyile = 2 Then
                    ToolStripStatusLabel1.Text = "　軸組計算する始点を左クリック"
                    ToolStripStatusLabel3.Text = "斜め軸芯"
                    Exit Sub
                Else
                    補助線表示ToolStripMenuItem.Checked = True
                    補助線表示ToolStripMenuItem.Enabled = False
                End If
                ' The shared tail has no list branch for WorkStyle 0. It only redraws, clears the
                ' two search flags and sets the start-point prompt.
                GoTo Jump26
            Case 22
                If RadioButton単線削除.Checked = False Then Exit Sub
                ' Single delete is WorkStyle 1, and 戻る is disabled on both the toolbar and the
                ' menu. Modes 1, 3, 7 and 9 have no branch of their own and get the final
                ' catch-all prompt.
                WorkStyle = 1
                KabeSenyoChk = False : RadioButton単線削除.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "削除" : ToolStrip戻る.Enabled = False : 戻るToolStripMenuItem.Enabled = False
                If WorkSentakuSyile = 0 Then
                    ToolStripStatusLabel1.Text = "　* 床又は補助線を削除 **　枠線内又は補助線を左クリック　削除後右クリックで復帰"
                ElseIf WorkSentakuSyile = 2 Then
                    ToolStripStatusLabel1.Text = "　** 通り芯を削除 **　芯を左クリック"
                ElseIf WorkSentakuSyile = 4 Then
                    ToolStripStatusLabel1.Text = "　** 梁を削除 **　梁を左クリック　削除後右クリックで復帰"
                ElseIf WorkSentakuSyile = 5 Then
                    ToolStripStatusLabel1.Text = "　** 1/4床を削除 **　枠線を左クリック"
                ElseIf WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　** 小屋裏・太陽光Ｐを削除 **　枠線内を左クリック　削除後右クリックで復帰"
                ElseIf WorkSentakuSyile = 8 Then
                    ToolStripStatusLabel1.Text = "　** 床区画を削除 **　枠線内を左クリック　削除後「戻る」ボタンで復帰"
                ElseIf WorkSentakuSyile = 10 Then
                    ToolStripStatusLabel1.Text = "　** バルコニー等を削除 **　枠線内を左クリック　削除後右クリックで復帰"
                ElseIf WorkSentakuSyile = 11 Then
                    ToolStripStatusLabel1.Text = "　** 床剛性を削除 **　枠線内又は火打を左クリック　削除後「戻る」ボタンで復帰"
                ElseIf WorkSentakuSyile = 12 Then
                    ToolStripStatusLabel1.Text = "　** 面積ﾗｲﾝ・補助線削除 **　面積ライン内側を左クリック　削除後右クリックで復帰"
                ElseIf WorkSentakuSyile = 13 Then
                    ToolStripStatusLabel1.Text = "　** 壁長ﾗｲﾝ・補助線削除 **　壁長ラインを左クリック　削除後右クリックで復帰"
                Else
                    ToolStripStatusLabel1.Text = "　** 壁又は補助線を削除 **　壁又は補助線を左クリック　削除後右クリックで復帰"
                End If

            Case 23
                If RadioButtonエリア削除.Checked = False Then Exit Sub
                ' WorkStyle 2 is set even in mode 8, although that branch switches to another tool
                ' before returning.
                WorkStyle = 2
                KabeSenyoChk = False : RadioButtonエリア削除.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "削除"
                ' In mode 8 this button is a reset command. On Yes (the default button is No),
                ' columns 5, 6, 8, 10–17 and 19–29 of SinData rows 1 to SinCount are set to 0;
                ' columns 7, 9 and 18 are kept. With SinCount 0 the loop does nothing. Either
                ' answer then checks RadioButton耐壁線, which re-enters this handler as Tag 27, and
                ' this call exits.
                If WorkSentakuSyile = 8 Then
                    If MessageBox.Show( _
                    "通り芯に付加している耐力壁線関連ＤＡＴＡを削除します。" & vbCr & vbCr & "よろしいですか？", _
                    "確認", MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        For i = 1 To SinCount
                            SinData(i, 5) = 0 : SinData(i, 6) = 0 : SinData(i, 8) = 0
                            For te As Integer = 10 To 17
                                SinData(i, te) = 0
                            Next
                            For te As Integer = 19 To 29
                                SinData(i, te) = 0
                            Next
                        Next
                    End If
                    RadioButton耐壁線.Checked = True
                    Exit Sub
                End If
                ' In every other mode 戻る is disabled, and mode 2 gets its own area-delete prompt.
                ToolStrip戻る.Enabled = False : 戻るToolStripMenuItem.Enabled = False
                '******************エリア削除******************
                If WorkSentakuSyile = 2 Then
                    ToolStripStatusLabel1.Text = "　** 斜め芯削除 **エリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    ToolStripStatusLabel1.Text = "　** エリア削除 **エリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）　削除後、右クリックで復帰"
                End If

            Case 24
                If RadioButton移動.Checked = False Then Exit Sub
                ' Move is WorkStyle 4. Unlike the wall tools, it always retakes WorkLineCount.
                ' Modes 0, 6 and 10 pick an object with one click; the other modes select lines by
                ' dragging a rectangle. The base-point check near the top of this handler reads
                ' this value on the next change.
                WorkStyle = 4
                KabeSenyoChk = False : WorkLineCount = LineCount : RadioButton移動.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "移動" : ToolStrip戻る.Enabled = False : 戻るToolStripMenuItem.Enabled = False
                If WorkSentakuSyile = 0 Then
                    ToolStripStatusLabel1.Text = "　床を左クリック"
                ElseIf WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　小屋裏・太陽光Ｐを左クリック"
                ElseIf WorkSentakuSyile = 10 Then
                    ToolStripStatusLabel1.Text = "　バルコニー等を左クリック"
                Else
                    ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
            Case 25
                If RadioButton複写.Checked = False Then Exit Sub
                ' Copy is WorkStyle 5. It clears ReHukusyaChk and otherwise follows the move case,
                ' prompts included.
                WorkStyle = 5
                KabeSenyoChk = False : WorkLineCount = LineCount : RadioButton複写.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "複写" : ReHukusyaChk = False : ToolStrip戻る.Enabled = False : 戻るToolStripMenuItem.Enabled = False
                If WorkSentakuSyile = 0 Then
                    ToolStripStatusLabel1.Text = "　床を左クリック"
                ElseIf WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　小屋裏・太陽光Ｐを左クリック"
                ElseIf WorkSentakuSyile = 10 Then
                    ToolStripStatusLabel1.Text = "　バルコニー等を左クリック"
                Else
                    ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
                '***************************************************
                '平行複写
            Case 26
                If RadioButton平行複写.Checked = False Then Exit Sub
                ' Parallel copy/move is WorkStyle 18. The distance is entered in OffsetBord, so
                ' the menus, Panel入力状態, both group boxes, ToolStrip1 and main_bord are disabled
                ' first. HiutiChk is set just before OffsetBord is shown: to 1 here, 2 in Tag 47
                ' and 3 in Tag 57.
                WorkStyle = 18
                KabeSenyoChk = False : WorkLineCount = LineCount : RadioButton平行複写.FlatStyle = FlatStyle.Popup
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Or WorkSentakuSyile = 11 Then
                    ToolStripStatusLabel1.Text = "　距離入力後、複写・移動する線を左クリックで指定　右クリックで解除"
                Else
                    ToolStripStatusLabel1.Text = "　距離入力後、複写・移動する壁又は線を左クリックで指定　右クリックで解除"
                End If
                ToolStripStatusLabel3.Text = "平行複・移"
                ToolStrip戻る.Enabled = False : 戻るToolStripMenuItem.Enabled = False
                ファイルToolStripMenuItem.Enabled = False : 読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False : 通り芯編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False : 印刷ToolStripMenuItem.Enabled = False
                ツールToolStripMenuItem.Enabled = False : 環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                System.Windows.Forms.Application.DoEvents()
                Panel入力状態.Enabled = False
                GroupBox1.Enabled = False : GroupBox2.Enabled = False
                ToolStrip1.Enabled = False
                main_bord.Enabled = False
                HiutiChk = 1
                OffsetBord.Show()
                ' The handler returns without a redraw, leaving the locks and the wait cursor set
                ' as above.
                Exit Sub

            Case 27
                If RadioButton耐壁線.Checked = False Then Exit Sub
                ' Bearing-wall-line mode is WorkStyle 33. It resets YukaKukakuHoko, changes the
                ' tooltip of Button床区画表示 and disables several tools. The reset block re-enables
                ' 単線削除 and 三角編集 on the next change. Within this handler, RadioButton選択 and
                ' Button床区画表示 are re-enabled only by the mode-8 branches of Tags 42 and 43.
                WorkStyle = 33
                KabeSenyoChk = False : WorkLineCount = LineCount : RadioButton耐壁線.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　通り芯を、右クリック　　耐力壁線編集は、軸名を左クリック"
                ToolStripStatusLabel3.Text = "耐力壁線"
                ToolTip1.SetToolTip(Me.Button床区画表示, "床剛性表示" & vbCr & "Ｘ方向Ｙ方向床区画選択時" & vbCr & "使用可")
                YukaKukakuHoko = 0
                ToolStrip戻る.Enabled = False : 戻るToolStripMenuItem.Enabled = False
                RadioButton選択.Enabled = False : RadioButton単線削除.Enabled = False
                RadioButton三角編集.Enabled = False : Button床区画表示.Enabled = False
            Case 28
                If RadioButton三角床.Checked = False Then Exit Sub
                ' Triangle is WorkStyle 7, and Sankaku restarts at 0. List室名一覧 is placed 2 pixels
                ' below GroupBox2.
                WorkStyle = 7
                KabeSenyoChk = False : WorkLineCount = LineCount
                Sankaku = 0 : RadioButton三角床.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel1.Text = "　三角の始点を左クリック"
                List室名一覧.Top = GroupBox2.Top + GroupBox2.Height + 2
                If WorkSentakuSyile = 0 Then
                    Situmei1 = ""
                    ' In mode 0, Dir returns an empty string when 室名一覧.DAT is missing from
                    ' KihonFolder. The list is then hidden and Situmei1 stays empty. Otherwise the
                    ' list is shown and Situmei1 takes the text of the selected item, or stays
                    ' empty when nothing is selected.
                    If Dir(KihonFolder & "\室名一覧.DAT", FileAttribute.Normal) = "" Then
                        List室名一覧.Visible = False
                    Else
                        If WorkSentakuSyile = 0 Then List室名一覧.Visible = True Else List室名一覧.Visible = False
                        If List室名一覧.SelectedItems.Count > 0 Then
                            Situmei1 = List室名一覧.SelectedItem.ToString
                        Else
                            Situmei1 = ""
                        End If
                    End If
                    ' A visible list is stretched down to 2 pixels above Button接合金物一覧 when that
                    ' button shows, otherwise to the bottom edge of main_bord. Example: list Top
                    ' 402 and button Top 600 give a height of 196.
                    If List室名一覧.Visible = True Then
                        If Button接合金物一覧.Visible = True Then
                            List室名一覧.Height = Button接合金物一覧.Top - List室名一覧.Top - 2
                        Else
                            List室名一覧.Height = main_bord.Top + main_bord.Height - List室名一覧.Top
                        End If
                    End If
                    ToolStripStatusLabel3.Text = "三角床"
                ElseIf WorkSentakuSyile = 6 Then
                    ' Modes 6 and 10 only relabel the tool. Other modes leave
                    ' ToolStripStatusLabel3 as it was.
                    ToolStripStatusLabel3.Text = "三角物置"
                ElseIf WorkSentakuSyile = 10 Then
                    ToolStripStatusLabel3.Text = "三角ﾊﾞﾙｺﾆｰ"
                End If
            Case 29
                If RadioButton四角床.Checked = False Then Exit Sub
                ' Rectangle is WorkStyle 3. It follows the triangle case and also clears
                ' TansenSakujoChk and EriaSerchChk.
                WorkStyle = 3
                KabeSenyoChk = False : WorkLineCount = LineCount : RadioButton四角床.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel1.Text = "　四角の始点を左クリック"
                List室名一覧.Top = GroupBox2.Top + GroupBox2.Height + 2
                TansenSakujoChk = False : EriaSerchChk = False
                If WorkSentakuSyile = 0 Then
                    Situmei1 = ""
                    If Dir(KihonFolder & "\室名一覧.DAT", FileAttribute.Normal) = "" Then
                        List室名一覧.Visible = False
                    Else
                        ' With Saisyo1Chk set, the room list is neither shown nor read here.
                        ' Situmei1 stays empty, and the list keeps the visibility the reset left,
                        ' which is unchanged because the rectangle button is checked.
                        If Saisyo1Chk = False Then
                            If WorkSentakuSyile = 0 Then List室名一覧.Visible = True Else List室名一覧.Visible = False
                            If List室名一覧.SelectedItems.Count > 0 Then
                                Situmei1 = List室名一覧.SelectedItem.ToString
                            Else
                                Situmei1 = ""
                            End If
                        End If
                    End If
                    If List室名一覧.Visible = True Then
                        If Button接合金物一覧.Visible = True Then
                            List室名一覧.Height = Button接合金物一覧.Top - List室名一覧.Top - 2
                        Else
                            List室名一覧.Height = main_bord.Top + main_bord.Height - List室名一覧.Top
                        End If
                    End If
                    ToolStripStatusLabel3.Text = "四角床"
                ElseIf WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel3.Text = "四角物置"
                ElseIf WorkSentakuSyile = 10 Then
                    ToolStripStatusLabel3.Text = "四角ﾊﾞﾙｺﾆｰ"
                End If


            Case 30
                If RadioButton壁05.Checked = False Then Exit Sub
                ' Wall factor 0.5 is WorkStyle 8 with KabeBairitu 0.5. No spec radio is prepared,
                ' so Group壁仕様 stays hidden from the reset. The shared tail may still show
                ' ListBox8.
                WorkStyle = 8 : KabeBairitu = 0.5 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True : RadioButton壁05.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "壁倍率0.5"
                GoTo Jump26
            Case 31
                If RadioButton壁10.Checked = False Then Exit Sub
                ' The wall cases from 1.0 to 5.0 follow one pattern. Each sets WorkStyle 9 to 17
                ' in order, enables the first N of the eight spec radios and disables the rest,
                ' sets their tooltips, chooses a default spec, sets KabeBairitu, marks its button
                ' and jumps to the shared tail. Here N is 2.
                WorkStyle = 9 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True : Radio壁仕様1.Enabled = True : Radio壁仕様2.Enabled = True
                Radio壁仕様3.Enabled = False : Radio壁仕様4.Enabled = False : Radio壁仕様5.Enabled = False : Radio壁仕様6.Enabled = False
                Radio壁仕様7.Enabled = False : Radio壁仕様8.Enabled = False
                ' Tekkin9Chk chooses between the two brace texts in the tooltip of spec 1.
                If Tekkin9Chk = True Then
                    ToolTip1.SetToolTip(Radio壁仕様1, "片筋 9φ")
                Else
                    ToolTip1.SetToolTip(Radio壁仕様1, "片筋 15*90")
                End If
                ToolTip1.SetToolTip(Radio壁仕様2, "合板")
                ' The default spec depends on two conditions. With Check枠組壁工法 unchecked and
                ' TutiKABEBairituChk 0, SelectKabeSiyo1 decides: 0 or 1 gives spec 1, and 2 gives
                ' spec 2; any other value leaves the previously checked radio. Group壁仕様 is shown
                ' only while KabeNyuryokujiSiyouChk is set. Otherwise spec 1 is forced and the
                ' group stays hidden.
                If Check枠組壁工法.Checked = False And TutiKABEBairituChk = 0 Then
                    If KabeNyuryokujiSiyouChk = True Then Group壁仕様.Visible = True
                    If SelectKabeSiyo1 = 0 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo1 = 1 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo1 = 2 Then
                        Radio壁仕様2.Checked = True
                    End If
                Else
                    Radio壁仕様1.Checked = True
                End If : KabeBairitu = 1.0
                RadioButton壁10.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "壁倍率1.0"
                GoTo Jump26
            Case 32
                If RadioButton壁15.Checked = False Then Exit Sub
                ' Wall factor 1.5 is WorkStyle 10 with N = 4.
                WorkStyle = 10 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Radio壁仕様1.Enabled = True : Radio壁仕様2.Enabled = True : Radio壁仕様3.Enabled = True : Radio壁仕様4.Enabled = True
                Radio壁仕様5.Enabled = False : Radio壁仕様6.Enabled = False : Radio壁仕様7.Enabled = False : Radio壁仕様8.Enabled = False
                ToolTip1.SetToolTip(Radio壁仕様1, "片筋 30*90") : ToolTip1.SetToolTip(Radio壁仕様2, "合板")
                ' TutinuriKABEChk chooses the second line of the tooltips for specs 3 and 4, and
                ' Tekkin9Chk chooses the brace text of spec 3.
                If TutinuriKABEChk = True Then
                    If Tekkin9Chk = True Then
                        ToolTip1.SetToolTip(Radio壁仕様3, "片筋 9φ" & vbCr & "土塗 0.5")
                    Else
                        ToolTip1.SetToolTip(Radio壁仕様3, "片筋 15*90" & vbCr & "土塗 0.5")
                    End If
                    ToolTip1.SetToolTip(Radio壁仕様4, "合板" & vbCr & "土塗 0.5")
                Else
                    If Tekkin9Chk = True Then
                        ToolTip1.SetToolTip(Radio壁仕様3, "片筋 9φ" & vbCr & "木摺")
                    Else
                        ToolTip1.SetToolTip(Radio壁仕様3, "片筋 15*90" & vbCr & "木摺")
                    End If
                    ToolTip1.SetToolTip(Radio壁仕様4, "合板" & vbCr & "木摺")
                End If
                ' Same default rule as the 1.0 case, read from SelectKabeSiyo2, which accepts 0 to
                ' 4. Values 0 and 1 both give spec 1.
                If Check枠組壁工法.Checked = False And TutiKABEBairituChk = 0 Then

                    If KabeNyuryokujiSiyouChk = True Then Group壁仕様.Visible = True
                    If SelectKabeSiyo2 = 0 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo2 = 1 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo2 = 2 Then
                        Radio壁仕様2.Checked = True
                    ElseIf SelectKabeSiyo2 = 3 Then
                        Radio壁仕様3.Checked = True
                    ElseIf SelectKabeSiyo2 = 4 Then
                        Radio壁仕様4.Checked = True
                    End If
                Else
                    Radio壁仕様1.Checked = True
                End If
                ' KabeBairitu is set after the spec radio, so a handler reacting to that radio's
                ' change still sees the previous factor.
                KabeBairitu = 1.5
                RadioButton壁15.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "壁倍率1.5"
                GoTo Jump26
            Case 33
                If RadioButton壁20.Checked = False Then Exit Sub
                ' Wall factor 2.0 is WorkStyle 11 with N = 5.
                WorkStyle = 11 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Radio壁仕様1.Enabled = True : Radio壁仕様2.Enabled = True : Radio壁仕様3.Enabled = True
                Radio壁仕様4.Enabled = True : Radio壁仕様5.Enabled = True
                Radio壁仕様6.Enabled = False : Radio壁仕様7.Enabled = False : Radio壁仕様8.Enabled = False
                ToolTip1.SetToolTip(Radio壁仕様1, "片筋 45*90")
                ' Tekkin9Chk changes the brace text of spec 2. TutinuriKABEChk changes the second
                ' line of specs 4 and 5.
                If Tekkin9Chk = True Then
                    ToolTip1.SetToolTip(Radio壁仕様2, "たすき 9φ")
                Else
                    ToolTip1.SetToolTip(Radio壁仕様2, "たすき 15*90")
                End If
                ToolTip1.SetToolTip(Radio壁仕様3, "合板")
                If TutinuriKABEChk = True Then
                    ToolTip1.SetToolTip(Radio壁仕様4, "片筋 30*90" & vbCr & "土塗 0.5")
                    ToolTip1.SetToolTip(Radio壁仕様5, "合板" & vbCr & "土塗 0.5")
                Else
                    ToolTip1.SetToolTip(Radio壁仕様4, "片筋 30*90" & vbCr & "木摺")
                    ToolTip1.SetToolTip(Radio壁仕様5, "合板" & vbCr & "木摺")
                End If
                ' From this case on, the two conditions are split into If and ElseIf, with the
                ' same outcome as before. A checked Check枠組壁工法 forces spec 1. Otherwise a
                ' TutiKABEBairituChk of 0 uses the saved choice (SelectKabeSiyo3 here, 0 to 5),
                ' and any other value forces spec 1.
                If Check枠組壁工法.Checked = True Then
                    Radio壁仕様1.Checked = True
                ElseIf TutiKABEBairituChk = 0 Then
                    If KabeNyuryokujiSiyouChk = True Then Group壁仕様.Visible = True
                    If SelectKabeSiyo3 = 0 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo3 = 1 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo3 = 2 Then
                        Radio壁仕様2.Checked = True
                    ElseIf SelectKabeSiyo3 = 3 Then
                        Radio壁仕様3.Checked = True
                    ElseIf SelectKabeSiyo3 = 4 Then
                        Radio壁仕様4.Checked = True
                    ElseIf SelectKabeSiyo3 = 5 Then
                        Radio壁仕様5.Checked = True
                    End If
                Else
                    Radio壁仕様1.Checked = True
                End If
                KabeBairitu = 2
                RadioButton壁20.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "壁倍率2.0"
                GoTo Jump26
            Case 34
                If RadioButton壁25.Checked = False Then Exit Sub
                ' Wall factor 2.5 is WorkStyle 12 with N = 5. Spec 1 is always 合板 and spec 5
                ' always 片筋 30*90 with 合板.
                WorkStyle = 12 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Radio壁仕様1.Enabled = True : Radio壁仕様2.Enabled = True : Radio壁仕様3.Enabled = True
                Radio壁仕様4.Enabled = True : Radio壁仕様5.Enabled = True
                Radio壁仕様6.Enabled = False : Radio壁仕様7.Enabled = False : Radio壁仕様8.Enabled = False
                ToolTip1.SetToolTip(Radio壁仕様1, "合板")
                ' TutinuriKABEChk sets the second line of specs 2 to 4, and Tekkin9Chk the brace
                ' text of spec 3.
                If TutinuriKABEChk = True Then
                    ToolTip1.SetToolTip(Radio壁仕様2, "片筋 45*90" & vbCr & "土塗 0.5")
                    If Tekkin9Chk = True Then
                        ToolTip1.SetToolTip(Radio壁仕様3, "たすき 9φ" & vbCr & "土塗 0.5")
                    Else
                        ToolTip1.SetToolTip(Radio壁仕様3, "たすき 15*90" & vbCr & "土塗 0.5")
                    End If
                    ToolTip1.SetToolTip(Radio壁仕様4, "合板" & vbCr & "土塗 0.5")
                Else
                    ToolTip1.SetToolTip(Radio壁仕様2, "片筋 45*90" & vbCr & "木摺")
                    If Tekkin9Chk = True Then
                        ToolTip1.SetToolTip(Radio壁仕様3, "たすき 9φ" & vbCr & "木摺")
                    Else
                        ToolTip1.SetToolTip(Radio壁仕様3, "たすき 15*90" & vbCr & "木摺")
                    End If
                    ToolTip1.SetToolTip(Radio壁仕様4, "合板" & vbCr & "木摺")
                End If
                ToolTip1.SetToolTip(Radio壁仕様5, "片筋 30*90" & vbCr & "合板")

                ' Default spec comes from SelectKabeSiyo4, 0 to 5, under the same rule as the 2.0
                ' case.
                If Check枠組壁工法.Checked = True Then
                    Radio壁仕様1.Checked = True
                ElseIf TutiKABEBairituChk = 0 Then
                    If KabeNyuryokujiSiyouChk = True Then Group壁仕様.Visible = True
                    If SelectKabeSiyo4 = 0 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo4 = 1 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo4 = 2 Then
                        Radio壁仕様2.Checked = True
                    ElseIf SelectKabeSiyo4 = 3 Then
                        Radio壁仕様3.Checked = True
                    ElseIf SelectKabeSiyo4 = 4 Then
                        Radio壁仕様4.Checked = True
                    ElseIf SelectKabeSiyo4 = 5 Then
                        Radio壁仕様5.Checked = True
                    End If
                Else
                    Radio壁仕様1.Checked = True
                End If
                KabeBairitu = 2.5
                RadioButton壁25.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "壁倍率2.5"
                GoTo Jump26
            Case 35
                If RadioButton壁30.Checked = False Then Exit Sub
                ' Wall factor 3.0 is WorkStyle 13 with N = 7; only spec 8 stays disabled.
                WorkStyle = 13 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Radio壁仕様1.Enabled = True : Radio壁仕様2.Enabled = True : Radio壁仕様3.Enabled = True
                Radio壁仕様4.Enabled = True : Radio壁仕様5.Enabled = True : Radio壁仕様6.Enabled = True
                Radio壁仕様7.Enabled = True : Radio壁仕様8.Enabled = False
                ToolTip1.SetToolTip(Radio壁仕様1, "片筋 90*90")
                ToolTip1.SetToolTip(Radio壁仕様2, "たすき 30*90")
                ToolTip1.SetToolTip(Radio壁仕様3, "合板")
                ' TutinuriKABEChk affects specs 4 and 6. Spec 5 gets the same text on both
                ' branches.
                If TutinuriKABEChk = True Then
                    ToolTip1.SetToolTip(Radio壁仕様4, "合板" & vbCr & "土塗 0.5")
                    ToolTip1.SetToolTip(Radio壁仕様5, "片筋 45*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様6, "片筋 30*90" & vbCr & "合板" & vbCr & "土塗 0.5")
                Else
                    ToolTip1.SetToolTip(Radio壁仕様4, "合板" & vbCr & "木摺")
                    ToolTip1.SetToolTip(Radio壁仕様5, "片筋 45*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様6, "片筋 30*90" & vbCr & "合板" & vbCr & "木摺")
                End If
                ToolTip1.SetToolTip(Radio壁仕様7, "片筋 30*90" & vbCr & "合板")
                ' Default spec comes from SelectKabeSiyo5, 0 to 7. A value of 8 or more leaves the
                ' previously checked radio.
                If Check枠組壁工法.Checked = True Then
                    Radio壁仕様1.Checked = True
                ElseIf TutiKABEBairituChk = 0 Then
                    If KabeNyuryokujiSiyouChk = True Then Group壁仕様.Visible = True
                    If SelectKabeSiyo5 = 0 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo5 = 1 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo5 = 2 Then
                        Radio壁仕様2.Checked = True
                    ElseIf SelectKabeSiyo5 = 3 Then
                        Radio壁仕様3.Checked = True
                    ElseIf SelectKabeSiyo5 = 4 Then
                        Radio壁仕様4.Checked = True
                    ElseIf SelectKabeSiyo5 = 5 Then
                        Radio壁仕様5.Checked = True
                    ElseIf SelectKabeSiyo5 = 6 Then
                        Radio壁仕様6.Checked = True
                    ElseIf SelectKabeSiyo5 = 7 Then
                        Radio壁仕様7.Checked = True
                    End If
                Else
                    Radio壁仕様1.Checked = True
                End If
                KabeBairitu = 3
                RadioButton壁30.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "壁倍率3.0"
                GoTo Jump26
            Case 36
                If RadioButton壁35.Checked = False Then Exit Sub
                ' Wall factor 3.5 is WorkStyle 14, and all eight specs are enabled.
                WorkStyle = 14 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Radio壁仕様1.Enabled = True : Radio壁仕様2.Enabled = True : Radio壁仕様3.Enabled = True : Radio壁仕様4.Enabled = True
                Radio壁仕様5.Enabled = True : Radio壁仕様6.Enabled = True : Radio壁仕様7.Enabled = True : Radio壁仕様8.Enabled = True
                ' TutinuriKABEChk changes specs 1, 2, 3, 5 and 7. Specs 4 and 6 are the same on
                ' both branches, and spec 8 is set after the If.
                If TutinuriKABEChk = True Then
                    ToolTip1.SetToolTip(Radio壁仕様1, "片筋 90*90" & vbCr & "土塗 0.5")
                    ToolTip1.SetToolTip(Radio壁仕様2, "たすき 30*90" & vbCr & "土塗 0.5")
                    ToolTip1.SetToolTip(Radio壁仕様3, "合板" & vbCr & "土塗 0.5")
                    ToolTip1.SetToolTip(Radio壁仕様4, "片筋 45*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様5, "片筋 30*90" & vbCr & "合板" & vbCr & "土塗 0.5")
                    ToolTip1.SetToolTip(Radio壁仕様6, "片筋 30*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様7, "片筋 45*90" & vbCr & "合板" & vbCr & "土塗 0.5")
                Else
                    ToolTip1.SetToolTip(Radio壁仕様1, "片筋 90*90" & vbCr & "木摺")
                    ToolTip1.SetToolTip(Radio壁仕様2, "たすき 30*90" & vbCr & "木摺")
                    ToolTip1.SetToolTip(Radio壁仕様3, "合板" & vbCr & "木摺")
                    ToolTip1.SetToolTip(Radio壁仕様4, "片筋 45*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様5, "片筋 30*90" & vbCr & "合板" & vbCr & "木摺")
                    ToolTip1.SetToolTip(Radio壁仕様6, "片筋 30*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様7, "片筋 45*90" & vbCr & "合板" & vbCr & "木摺")
                End If
                ToolTip1.SetToolTip(Radio壁仕様8, "合板")
                ' Default spec comes from SelectKabeSiyo6, 0 to 8, under the same rule.
                If Check枠組壁工法.Checked = True Then
                    Radio壁仕様1.Checked = True
                ElseIf TutiKABEBairituChk = 0 Then
                    If KabeNyuryokujiSiyouChk = True Then Group壁仕様.Visible = True
                    If SelectKabeSiyo6 = 0 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo6 = 1 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo6 = 2 Then
                        Radio壁仕様2.Checked = True
                    ElseIf SelectKabeSiyo6 = 3 Then
                        Radio壁仕様3.Checked = True
                    ElseIf SelectKabeSiyo6 = 4 Then
                        Radio壁仕様4.Checked = True
                    ElseIf SelectKabeSiyo6 = 5 Then
                        Radio壁仕様5.Checked = True
                    ElseIf SelectKabeSiyo6 = 6 Then
                        Radio壁仕様6.Checked = True
                    ElseIf SelectKabeSiyo6 = 7 Then
                        Radio壁仕様7.Checked = True
                    ElseIf SelectKabeSiyo6 = 8 Then
                        Radio壁仕様8.Checked = True
                    End If
                Else
                    Radio壁仕様1.Checked = True
                End If
                KabeBairitu = 3.5
                RadioButton壁35.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "壁倍率3.5"
                GoTo Jump26
            Case 37
                If RadioButton壁40.Checked = False Then Exit Sub
                ' Wall factor 4.0 is WorkStyle 15 with all eight specs enabled. Specs 1 and 2 have
                ' fixed tooltips.
                WorkStyle = 15 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Radio壁仕様1.Enabled = True : Radio壁仕様2.Enabled = True : Radio壁仕様3.Enabled = True : Radio壁仕様4.Enabled = True
                Radio壁仕様5.Enabled = True : Radio壁仕様6.Enabled = True : Radio壁仕様7.Enabled = True : Radio壁仕様8.Enabled = True
                ToolTip1.SetToolTip(Radio壁仕様1, "たすき 45*90")
                ToolTip1.SetToolTip(Radio壁仕様2, "合板")
                ' TutinuriKABEChk changes specs 3, 6 and 8. Specs 4, 5 and 7 read the same on both
                ' branches.
                If TutinuriKABEChk = True Then
                    ToolTip1.SetToolTip(Radio壁仕様3, "合板" & vbCr & "土塗 0.5")
                    ToolTip1.SetToolTip(Radio壁仕様4, "片筋 30*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様5, "たすき 30*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様6, "片筋 30*90" & vbCr & "合板" & vbCr & "土塗 0.5")
                    ToolTip1.SetToolTip(Radio壁仕様7, "片筋 45*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様8, "片筋 45*90" & vbCr & "合板" & vbCr & "土塗 0.5")
                Else
                    ToolTip1.SetToolTip(Radio壁仕様3, "合板" & vbCr & "木摺")
                    ToolTip1.SetToolTip(Radio壁仕様4, "片筋 30*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様5, "たすき 30*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様6, "片筋 30*90" & vbCr & "合板" & vbCr & "木摺")
                    ToolTip1.SetToolTip(Radio壁仕様7, "片筋 45*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様8, "片筋 45*90" & vbCr & "合板" & vbCr & "木摺")
                End If
                ' Default spec comes from SelectKabeSiyo7, 0 to 8.
                If Check枠組壁工法.Checked = True Then
                    Radio壁仕様1.Checked = True
                ElseIf TutiKABEBairituChk = 0 Then
                    If KabeNyuryokujiSiyouChk = True Then Group壁仕様.Visible = True
                    If SelectKabeSiyo7 = 0 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo7 = 1 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo7 = 2 Then
                        Radio壁仕様2.Checked = True
                    ElseIf SelectKabeSiyo7 = 3 Then
                        Radio壁仕様3.Checked = True
                    ElseIf SelectKabeSiyo7 = 4 Then
                        Radio壁仕様4.Checked = True
                    ElseIf SelectKabeSiyo7 = 5 Then
                        Radio壁仕様5.Checked = True
                    ElseIf SelectKabeSiyo7 = 6 Then
                        Radio壁仕様6.Checked = True
                    ElseIf SelectKabeSiyo7 = 7 Then
                        Radio壁仕様7.Checked = True
                    ElseIf SelectKabeSiyo7 = 8 Then
                        Radio壁仕様8.Checked = True
                    End If
                Else
                    Radio壁仕様1.Checked = True
                End If
                KabeBairitu = 4
                RadioButton壁40.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "壁倍率4.0"
                GoTo Jump26
            Case 38
                If RadioButton壁45.Checked = False Then Exit Sub
                ' Wall factor 4.5 is WorkStyle 16 with N = 5.
                WorkStyle = 16 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Radio壁仕様1.Enabled = True : Radio壁仕様2.Enabled = True : Radio壁仕様3.Enabled = True : Radio壁仕様4.Enabled = True
                Radio壁仕様5.Enabled = True : Radio壁仕様6.Enabled = False : Radio壁仕様7.Enabled = False : Radio壁仕様8.Enabled = False
                ' Every tooltip of this case is set inside the branch. TutinuriKABEChk changes
                ' specs 1, 2 and 5.
                If TutinuriKABEChk = True Then
                    ToolTip1.SetToolTip(Radio壁仕様1, "たすき 45*90" & vbCr & "土塗 0.5")
                    ToolTip1.SetToolTip(Radio壁仕様2, "合板" & vbCr & "土塗 0.5")
                    ToolTip1.SetToolTip(Radio壁仕様3, "片筋 45*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様4, "たすき 30*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様5, "片筋 30*90" & vbCr & "合板" & vbCr & "土塗 0.5")
                Else
                    ToolTip1.SetToolTip(Radio壁仕様1, "たすき 45*90" & vbCr & "木摺")
                    ToolTip1.SetToolTip(Radio壁仕様2, "合板" & vbCr & "木摺")
                    ToolTip1.SetToolTip(Radio壁仕様3, "片筋 45*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様4, "たすき 30*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様5, "片筋 30*90" & vbCr & "合板" & vbCr & "木摺")
                End If
                ' Default spec comes from SelectKabeSiyo8, 0 to 5.
                If Check枠組壁工法.Checked = True Then
                    Radio壁仕様1.Checked = True
                ElseIf TutiKABEBairituChk = 0 Then
                    If KabeNyuryokujiSiyouChk = True Then Group壁仕様.Visible = True
                    If SelectKabeSiyo8 = 0 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo8 = 1 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo8 = 2 Then
                        Radio壁仕様2.Checked = True
                    ElseIf SelectKabeSiyo8 = 3 Then
                        Radio壁仕様3.Checked = True
                    ElseIf SelectKabeSiyo8 = 4 Then
                        Radio壁仕様4.Checked = True
                    ElseIf SelectKabeSiyo8 = 5 Then
                        Radio壁仕様5.Checked = True
                    End If
                Else
                    Radio壁仕様1.Checked = True
                End If
                KabeBairitu = 4.5
                RadioButton壁45.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "壁倍率4.5"
                GoTo Jump26
            Case 39
                If RadioButton壁50.Checked = False Then Exit Sub
                ' Wall factor 5.0 is WorkStyle 17 with all eight specs enabled. Specs 1, 2, 7 and
                ' 8 have fixed tooltips.
                WorkStyle = 17 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Radio壁仕様1.Enabled = True : Radio壁仕様2.Enabled = True : Radio壁仕様3.Enabled = True : Radio壁仕様4.Enabled = True
                Radio壁仕様5.Enabled = True : Radio壁仕様6.Enabled = True : Radio壁仕様7.Enabled = True : Radio壁仕様8.Enabled = True
                ToolTip1.SetToolTip(Radio壁仕様1, "たすき 90*90")
                ToolTip1.SetToolTip(Radio壁仕様2, "合板×2")
                ' TutinuriKABEChk changes specs 3 and 6.
                If TutinuriKABEChk = True Then
                    ToolTip1.SetToolTip(Radio壁仕様3, "合板" & vbCr & "土塗 0.5")
                    ToolTip1.SetToolTip(Radio壁仕様4, "片筋 90*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様5, "たすき 30*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様6, "片筋 45*90" & vbCr & "合板" & vbCr & "土塗 0.5")
                Else
                    ToolTip1.SetToolTip(Radio壁仕様3, "合板" & vbCr & "木摺")
                    ToolTip1.SetToolTip(Radio壁仕様4, "片筋 90*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様5, "たすき 30*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様6, "片筋 45*90" & vbCr & "合板" & vbCr & "木摺")
                End If
                ToolTip1.SetToolTip(Radio壁仕様7, "片筋 45*90" & vbCr & "合板")
                ToolTip1.SetToolTip(Radio壁仕様8, "たすき 45*90" & vbCr & "合板")
                ' Default spec comes from SelectKabeSiyo9, 0 to 8.
                If Check枠組壁工法.Checked = True Then
                    Radio壁仕様1.Checked = True
                ElseIf TutiKABEBairituChk = 0 Then
                    If KabeNyuryokujiSiyouChk = True Then Group壁仕様.Visible = True
                    If SelectKabeSiyo9 = 0 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo9 = 1 Then
                        Radio壁仕様1.Checked = True
                    ElseIf SelectKabeSiyo9 = 2 Then
                        Radio壁仕様2.Checked = True
                    ElseIf SelectKabeSiyo9 = 3 Then
                        Radio壁仕様3.Checked = True
                    ElseIf SelectKabeSiyo9 = 4 Then
                        Radio壁仕様4.Checked = True
                    ElseIf SelectKabeSiyo9 = 5 Then
                        Radio壁仕様5.Checked = True
                    ElseIf SelectKabeSiyo9 = 6 Then
                        Radio壁仕様6.Checked = True
                    ElseIf SelectKabeSiyo9 = 7 Then
                        Radio壁仕様7.Checked = True
                    ElseIf SelectKabeSiyo9 = 8 Then
                        Radio壁仕様8.Checked = True
                    End If
                Else
                    Radio壁仕様1.Checked = True
                End If
                ' KabeBairitu 5 completes the run from 0.5 to 5.0 in steps of 0.5, matching
                ' WorkStyle 8 to 17. The tail tests that range.
                KabeBairitu = 5
                RadioButton壁50.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "壁倍率5.0"
                GoTo Jump26
                '******************************単柱の移動**********************************
            Case 40
                If RadioButton単柱.Checked = False Then Exit Sub
                ' Single column is WorkStyle 19. Panel属性移動 is resized to 135 × 60, and its X/Y
                ' labels and text boxes are placed at fixed pixel positions.
                WorkStyle = 19 : KabeSenyoChk = False : WorkLineCount = LineCount : RadioButton単柱.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　位置を左クリック" : ToolStripStatusLabel3.Text = "単柱"
                Panel属性移動.Width = 135 : Panel属性移動.Height = 60 : Text属性移動Ｘ.Text = "" : Text属性移動Ｙ.Text = ""
                LabelＸ方向.Left = 12 : LabelＸ方向.Top = 7 : LabelＹ方向.Left = 12 : LabelＹ方向.Top = 30
                Text属性移動Ｘ.Left = 61 : Text属性移動Ｘ.Top = 4 : Text属性移動Ｙ.Left = 61 : Text属性移動Ｙ.Top = 27

                Label97.Left = 114 : Label97.Top = 7 : Label98.Left = 114 : Label98.Top = 30
                ' The coordinate fields and the 設定 button are hidden and the panel is shown, so
                ' only the two offset boxes are offered.
                Label座標.Visible = False : Labelオフセット.Visible = False : Text属性移動座標Ｘ.Visible = False : Text属性移動座標Ｙ.Visible = False : Button属性移動設定.Visible = False : Panel属性移動.Visible = True
                ' ptSakuzu(0) is the typed offset times scaleFactor times S, with Y negated and
                ' both truncated by Int. The boxes were cleared just above, so Val gives 0 and the
                ' point starts at (0, 0). Example: X text 910 with scaleFactor 1 and S 1.5 gives
                ' 1365, and Y text 455 gives −Int(682.5) = −682.
                ptSakuzu(0).X = Int(Val(Text属性移動Ｘ.Text) * scaleFactor * S)
                ptSakuzu(0).Y = -Int(Val(Text属性移動Ｙ.Text) * scaleFactor * S)
                ' drawFlag is switched on and ptEnd is set to (−500000, −500000) before any mouse
                ' input arrives.
                drawFlag = True : ptEnd.X = -500000 : ptEnd.Y = -500000
                '******************************梁配置**********************************
            Case 41
                If RadioButton梁配置.Checked = False Then Exit Sub
                ' Beam placement is WorkStyle 20 and needs no other setup here.
                WorkStyle = 20 : KabeSenyoChk = False : WorkLineCount = LineCount : RadioButton梁配置.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック" : ToolStripStatusLabel3.Text = "梁配置"
            Case 42
                If RadioButtonＸ方向.Checked = False Then Exit Sub
                ' X direction is WorkStyle 21, and YukaGoseiHyojiChk is reset to 0. WorkLineCount
                ' comes from LineCount in mode 8 and from JusokuCount in mode 5; other modes leave
                ' it unchanged.
                WorkStyle = 21 : KabeSenyoChk = False : YukaGoseiHyojiChk = 0
                If WorkSentakuSyile = 8 Then : WorkLineCount = LineCount : Button床区画表示.Enabled = True
                ElseIf WorkSentakuSyile = 5 Then : WorkLineCount = JusokuCount
                End If
                RadioButtonＸ方向.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "Ｘ方向"

                ' DXF display takes priority. JikuHyoji is set to 1 and GamenSaiHyoji3 draws, and
                ' the handler returns without GamenSaihyoji or the cursor reset.
                If DXF_HyojiChk = True Then
                    ToolStripStatusLabel1.Text = "　** Ｘ方向筋かい算定用立面図を表示します。 **"
                    ToolStripStatusLabel2.Text = "立面図" : JikuHyoji = 1 : GamenSaiHyoji3() : Exit Sub
                ElseIf WorkSentakuSyile = 5 Then
                    ' In mode 5, 戻る and the top/bottom delete menus are enabled and the left/right
                    ' ones disabled. The three result labels are shown with titles for the ratio
                    ' and the lower and upper rates.
                    ToolStrip戻る.Enabled = True : 戻るToolStripMenuItem.Enabled = True
                    上削除ToolStripMenuItem.Enabled = True : 下削除ToolStripMenuItem.Enabled = True
                    左削除ToolStripMenuItem.Enabled = False : 右削除ToolStripMenuItem.Enabled = False
                    LabelＹ座標D題.Visible = True : Label壁量Ｘ題.Visible = True : Label壁量Ｙ題.Visible = True
                    LabelＹ座標D.Visible = True : Label壁量Ｘ.Visible = True : Label壁量Ｙ.Visible = True
                    LabelＹ座標D題.Text = "壁率比：" : Label壁量Ｘ題.Text = "下充足率：" : Label壁量Ｙ題.Text = "上充足率："
                    ' Each side's rate is provided wall divided by required wall, truncated to two
                    ' decimals by Fix(x × 100) / 100; a required value of 0 gives 0. Example: 7.3
                    ' provided over 5.0 required is 1.46. Index 0 is shown as the lower rate and
                    ' index 1 as the upper.
                    If HituyoKabe1P4X(Kaisu, 1) = 0 Then
                        JusokuRituX(Kaisu, 1) = 0
                    Else
                        JusokuRituX(Kaisu, 1) = Fix((SumKabe1P4X(Kaisu, 1) / HituyoKabe1P4X(Kaisu, 1)) * 100) / 100
                    End If
                    If HituyoKabe1P4X(Kaisu, 0) = 0 Then
                        JusokuRituX(Kaisu, 0) = 0
                    Else
                        JusokuRituX(Kaisu, 0) = Fix((SumKabe1P4X(Kaisu, 0) / HituyoKabe1P4X(Kaisu, 0)) * 100) / 100
                    End If
                    ' If both rates reach 1, the result is the OK text. Otherwise it is the
                    ' smaller rate over the larger, truncated to two decimals. Example: 0.75 and
                    ' 1.5 give 0.5. Rates 0 and 0.8 give 0.
                    If JusokuRituX(Kaisu, 0) >= 1 And JusokuRituX(Kaisu, 1) >= 1 Then
                        JusokuKabeRitu(Kaisu, 1) = "両端壁量充足率１以上　OK"
                    ElseIf JusokuRituX(Kaisu, 0) <= JusokuRituX(Kaisu, 1) Then
                        JusokuKabeRitu(Kaisu, 1) = Fix((JusokuRituX(Kaisu, 0) / JusokuRituX(Kaisu, 1)) * 100) / 100
                    ElseIf JusokuRituX(Kaisu, 0) > JusokuRituX(Kaisu, 1) Then
                        JusokuKabeRitu(Kaisu, 1) = Fix((JusokuRituX(Kaisu, 1) / JusokuRituX(Kaisu, 0)) * 100) / 100
                    End If
                    ' The OK text shows as blue "OK". A ratio above 0.5 shows blue with "OK", and
                    ' one at or below 0.5 shows red with "NG". Example: 1 and 0.75 give blue "0.75
                    ' OK". The 0.75 and 1.5 pair gives exactly 0.5, so it shows red "0.50 NG".
                    If Strings.Right(JusokuKabeRitu(Kaisu, 1), 2) = "OK" And Strings.Left(JusokuKabeRitu(Kaisu, 1), 1) = "両" Then
                        LabelＹ座標D.ForeColor = Color.Blue : LabelＹ座標D.Text = "OK"
                    ElseIf JusokuKabeRitu(Kaisu, 1) > 0.5 Then
                        LabelＹ座標D.ForeColor = Color.Blue : LabelＹ座標D.Text = Format(JusokuKabeRitu(Kaisu, 1), "0.00") & " OK"
                    ElseIf JusokuKabeRitu(Kaisu, 1) <= 0.5 Then
                        LabelＹ座標D.ForeColor = Color.Red : LabelＹ座標D.Text = Format(JusokuKabeRitu(Kaisu, 1), "0.00") & " NG"
                    Else
                        LabelＹ座標D.ForeColor = Color.Black : LabelＹ座標D.Text = Format(JusokuKabeRitu(Kaisu, 1), "0.00")
                    End If
                    Label壁量Ｘ.Text = Format(JusokuRituX(Kaisu, 0), "0.00")
                    Label壁量Ｙ.Text = Format(JusokuRituX(Kaisu, 1), "0.00")
                    ' If both rates are 0, the ratio is 0/0, which is NaN. NaN fails both
                    ' comparisons above, so the Else branch formats it in black, and this check
                    ' blanks the label when the text equals that NaN string.
                    If LabelＹ座標D.Text = "NaN (非数値)" Then LabelＹ座標D.Text = ""
                    ToolStripStatusLabel1.Text = "　** 1/4床部分を多角形入力 **" & "閉じる前の点で右クリックし確定、戻る場合「Esc」または「戻る」ボタン"
                    ToolStripStatusLabel2.Text = "告示1352"
                    ' JusokuEria is set to 22 before GamenSaihyoji. The handler then returns,
                    ' skipping the GamenSaihyojiChk test, the focus change and the cursor reset.
                    JusokuEria = 22 : GamenSaihyoji() : Exit Sub
                ElseIf WorkSentakuSyile = 2 Then
                    ToolStripStatusLabel1.Text = "　**Ｙ軸入力**　入力状態「端点」で、壁・柱を左クリック　軸名を右クリックで、赤・緑切替"
                    ToolStripStatusLabel2.Text = "通り芯"
                    ' In mode 2, 戻る is enabled only when SinCount is above DFSinCount. The
                    ' matching branch of Tag 43 enables it without that test.
                    If SinCount > DFSinCount Then
                        ToolStrip戻る.Enabled = True : 戻るToolStripMenuItem.Enabled = True
                    Else
                        ToolStrip戻る.Enabled = False : 戻るToolStripMenuItem.Enabled = False
                    End If
                ElseIf WorkSentakuSyile = 8 Then
                    ' In mode 8, YukaKukakuHoko becomes 1. The tools that Tag 27 disabled are
                    ' re-enabled here. The tooltip of Button床区画表示 depends on whether
                    ' YukaGoseiCount is above 0.
                    YukaKukakuHoko = 1 : ToolStrip戻る.Enabled = True : 戻るToolStripMenuItem.Enabled = True
                    ToolStripStatusLabel1.Text = "　** Ｘ方向 **左クリックで入力、閉じる前の点で右クリックし確定、戻る場合「Esc」または「戻る」ボタン"
                    ToolStripStatusLabel2.Text = "床区画" : RadioButton選択.Enabled = True : RadioButton単線削除.Enabled = True : Button床区画表示.Enabled = True
                    If YukaGoseiCount > 0 Then
                        ToolTip1.SetToolTip(Button床区画表示, "床剛性表示切替")
                    Else
                        ToolTip1.SetToolTip(Button床区画表示, "床剛性表示" & vbCr & "床剛性が存在していません")
                    End If
                End If
            Case 43
                If RadioButtonＹ方向.Checked = False Then Exit Sub
                ' Y direction is WorkStyle 22 and mirrors Tag 42. In the DXF path JikuHyoji is 2.
                ' Mode 5 enables the left/right delete menus, uses the Y arrays and column 0 of
                ' JusokuKabeRitu, and sets JusokuEria to 21. Mode 8 sets YukaKukakuHoko to 2.
                WorkStyle = 22 : KabeSenyoChk = False : YukaGoseiHyojiChk = 0
                If WorkSentakuSyile = 8 Then : WorkLineCount = LineCount : Button床区画表示.Enabled = True
                ElseIf WorkSentakuSyile = 5 Then : WorkLineCount = JusokuCount
                End If
                RadioButtonＹ方向.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "Ｙ方向"

                If DXF_HyojiChk = True Then
                    ToolStripStatusLabel1.Text = "　** ＸＹ方向筋かい算定用立面図を表示します。 **"
                    ToolStripStatusLabel2.Text = "立面図" : JikuHyoji = 2 : GamenSaiHyoji3() : Exit Sub
                ElseIf WorkSentakuSyile = 5 Then
                    ToolStrip戻る.Enabled = True : 戻るToolStripMenuItem.Enabled = True
                    上削除ToolStripMenuItem.Enabled = False : 下削除ToolStripMenuItem.Enabled = False
                    左削除ToolStripMenuItem.Enabled = True : 右削除ToolStripMenuItem.Enabled = True
                    LabelＹ座標D題.Visible = True : Label壁量Ｘ題.Visible = True : Label壁量Ｙ題.Visible = True
                    LabelＹ座標D.Visible = True : Label壁量Ｘ.Visible = True : Label壁量Ｙ.Visible = True
                    LabelＹ座標D題.Text = "壁率比：" : Label壁量Ｘ題.Text = "左充足率：" : Label壁量Ｙ題.Text = "右充足率："

                    ' Same truncated rate as the X case: Fix(provided / required × 100) / 100, or
                    ' 0 when nothing is required. Index 0 is shown as the left rate and index 1 as
                    ' the right.
                    If HituyoKabe1P4Y(Kaisu, 0) = 0 Then
                        JusokuRituY(Kaisu, 0) = 0
                    Else
                        JusokuRituY(Kaisu, 0) = Fix((SumKabe1P4Y(Kaisu, 0) / HituyoKabe1P4Y(Kaisu, 0)) * 100) / 100
                    End If
                    If HituyoKabe1P4Y(Kaisu, 1) = 0 Then
                        JusokuRituY(Kaisu, 1) = 0
                    Else
                        JusokuRituY(Kaisu, 1) = Fix((SumKabe1P4Y(Kaisu, 1) / HituyoKabe1P4Y(Kaisu, 1)) * 100) / 100
                    End If
                    ' Same ratio rule as the X case, stored in column 0. Example: left 0.5 and
                    ' right 1.5 give Fix(33.3…) / 100 = 0.33, shown in red as "0.33 NG".
                    If JusokuRituY(Kaisu, 0) >= 1 And JusokuRituY(Kaisu, 1) >= 1 Then
                        JusokuKabeRitu(Kaisu, 0) = "両端壁量充足率１以上　OK"
                    ElseIf JusokuRituY(Kaisu, 0) <= JusokuRituY(Kaisu, 1) Then
                        JusokuKabeRitu(Kaisu, 0) = Fix((JusokuRituY(Kaisu, 0) / JusokuRituY(Kaisu, 1)) * 100) / 100
                    ElseIf JusokuRituY(Kaisu, 0) > JusokuRituY(Kaisu, 1) Then
                        JusokuKabeRitu(Kaisu, 0) = Fix((JusokuRituY(Kaisu, 1) / JusokuRituY(Kaisu, 0)) * 100) / 100
                    End If

                    If Strings.Right(JusokuKabeRitu(Kaisu, 0), 2) = "OK" And Strings.Left(JusokuKabeRitu(Kaisu, 0), 1) = "両" Then
                        LabelＹ座標D.ForeColor = Color.Blue : LabelＹ座標D.Text = "OK"
                    ElseIf JusokuKabeRitu(Kaisu, 0) > 0.5 Then
                        LabelＹ座標D.ForeColor = Color.Blue : LabelＹ座標D.Text = Format(JusokuKabeRitu(Kaisu, 0), "0.00") & " OK"
                    ElseIf JusokuKabeRitu(Kaisu, 0) <= 0.5 Then
                        LabelＹ座標D.ForeColor = Color.Red : LabelＹ座標D.Text = Format(JusokuKabeRitu(Kaisu, 0), "0.00") & " NG"
                    Else
                        LabelＹ座標D.ForeColor = Color.Black : LabelＹ座標D.Text = Format(JusokuKabeRitu(Kaisu, 0), "0.00")
                    End If
                    Label壁量Ｘ.Text = Format(JusokuRituY(Kaisu, 0), "0.00")
                    Label壁量Ｙ.Text = Format(JusokuRituY(Kaisu, 1), "0.00")
                    ' As in the X case, a 0/0 ratio can format as the NaN text, and the label is
                    ' then left blank.
                    If LabelＹ座標D.Text = "NaN (非数値)" Then LabelＹ座標D.Text = ""
                    ToolStripStatusLabel1.Text = "　** 1/4床部分を多角形入力 **" & "閉じる前の点で右クリックし確定、戻る場合「Esc」または「戻る」ボタン"
                    ToolStripStatusLabel2.Text = "告示1352"
                    JusokuEria = 21 : GamenSaihyoji() : Exit Sub
                ElseIf WorkSentakuSyile = 2 Then
                    ToolStripStatusLabel1.Text = "　**Ｘ軸入力**　入力状態「端点」で、壁・柱を左クリック　軸名を右クリックで、赤・緑切替"
                    ToolStripStatusLabel2.Text = "通り芯"
                    ' In mode 2, 戻る is enabled here without comparing SinCount with DFSinCount.
                    ToolStrip戻る.Enabled = True : 戻るToolStripMenuItem.Enabled = True
                ElseIf WorkSentakuSyile = 8 Then
                    YukaKukakuHoko = 2 : ToolStrip戻る.Enabled = True : 戻るToolStripMenuItem.Enabled = True
                    ToolStripStatusLabel1.Text = "　** Ｙ方向 **左クリックで入力、閉じる前の点で右クリックし確定、戻る場合「Esc」または「戻る」ボタン"
                    ToolStripStatusLabel2.Text = "床区画" : RadioButton選択.Enabled = True : RadioButton単線削除.Enabled = True

                    Button床区画表示.Enabled = True
                    If YukaGoseiCount > 0 Then
                        ToolTip1.SetToolTip(Button床区画表示, "床剛性表示切替")
                    Else
                        ToolTip1.SetToolTip(Button床区画表示, "床剛性表示" & vbCr & "床剛性が存在していません")
                    End If
                End If

            Case 44
                If RadioButton通し柱.Checked = False Then Exit Sub
                ' Through-column is WorkStyle 23 and corner column is WorkStyle 24. Both prompt
                ' for a position click and need no other setup here.
                WorkStyle = 23 : KabeSenyoChk = False : WorkLineCount = LineCount : RadioButton通し柱.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　位置を左クリック　柱がないところは入力不可" : ToolStripStatusLabel3.Text = "通し柱"

            Case 45
                If RadioButton出隅柱.Checked = False Then Exit Sub
                WorkStyle = 24 : KabeSenyoChk = False : WorkLineCount = LineCount : RadioButton出隅柱.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　位置を左クリック　柱がないところは入力不可" : ToolStripStatusLabel3.Text = "出隅柱"

            Case 46
                If RadioButton多角入力.Checked = False Then Exit Sub
                ' Polygon is WorkStyle 31. In mode 0 it loads and sizes the room list exactly as
                ' the triangle case does, and it also enables 戻る. Other modes only relabel the
                ' tool.
                WorkStyle = 31 : KabeSenyoChk = False : WorkLineCount = LineCount : RadioButton多角入力.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　左クリックで入力、閉じる前の点で右クリックし確定、戻る場合「Esc」または「戻る」ボタン"
                List室名一覧.Top = GroupBox2.Top + GroupBox2.Height + 2
                If WorkSentakuSyile = 0 Then
                    Situmei1 = ""
                    If Dir(KihonFolder & "\室名一覧.DAT", FileAttribute.Normal) = "" Then
                        List室名一覧.Visible = False
                    Else
                        If WorkSentakuSyile = 0 Then List室名一覧.Visible = True Else List室名一覧.Visible = False
                        If List室名一覧.SelectedItems.Count > 0 Then
                            Situmei1 = List室名一覧.SelectedItem.ToString
                        Else
                            Situmei1 = ""
                        End If
                    End If
                    If List室名一覧.Visible = True Then
                        If Button接合金物一覧.Visible = True Then
                            List室名一覧.Height = Button接合金物一覧.Top - List室名一覧.Top - 2
                        Else
                            List室名一覧.Height = main_bord.Top + main_bord.Height - List室名一覧.Top
                        End If
                    End If
                    ToolStripStatusLabel3.Text = "多角床"
                    ToolStrip戻る.Enabled = True : 戻るToolStripMenuItem.Enabled = True
                Else
                    ToolStripStatusLabel3.Text = "多角形入力"
                End If
            Case 47
                If RadioButton火打.Checked = False Then Exit Sub
                ' Brace is WorkStyle 32 and gives the widest lock. Besides the menus and group
                ' boxes, each listed ToolStrip button and main_bord are disabled one by one, while
                ' ToolStrip1 itself stays enabled. HiutiChk is set to 2 before OffsetBord opens,
                ' and the handler returns without a redraw.
                WorkStyle = 32 : KabeSenyoChk = False : WorkLineCount = LineCount : RadioButton火打.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　火打選択後、角点を左クリックする" : ToolStripStatusLabel3.Text = "火打"
                ToolStrip戻る.Enabled = False : 戻るToolStripMenuItem.Enabled = False
                ファイルToolStripMenuItem.Enabled = False : 読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False : 通り芯編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False : 印刷ToolStripMenuItem.Enabled = False
                ツールToolStripMenuItem.Enabled = False : 環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                GroupBox1.Enabled = False : GroupBox2.Enabled = False
                ToolStrip新規作成.Enabled = False : ToolStrip開く.Enabled = False : ToolStrip保存.Enabled = False
                ToolStrip印刷.Enabled = False : ToolStrip再表示.Enabled = False : ToolStrip標準.Enabled = False
                ToolStrip拡大１.Enabled = False : ToolStrip縮小.Enabled = False : ToolStrip拡大２.Enabled = False
                ToolStrip上移動.Enabled = False : ToolStrip下移動.Enabled = False : ToolStrip左移動.Enabled = False
                ToolStrip右移動.Enabled = False : ToolStrip概要.Enabled = False : ToolStrip１階.Enabled = False
                ToolStrip２階.Enabled = False : ToolStrip３階.Enabled = False : ToolStrip計算結果.Enabled = False
                ToolStripヘルプ.Enabled = False
                main_bord.Enabled = False
                HiutiChk = 2
                OffsetBord.Show()
                Exit Sub
                '******************************準耐力壁１**********************************
            Case 48
                If RadioButton準壁1.Checked = False Then Exit Sub
                ' Semi-wall tools use WorkStyle 25 to 30 for buttons 1 to 6. Group壁種類 goes 5
                ' pixels below GroupBox2 with no fit test, unlike Group壁仕様. The shared tail calls
                ' リスト８２表示 for this range.
                WorkStyle = 25 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton準壁1.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "準耐力壁1"
                Group壁種類.Left = GroupBox2.Left : Group壁種類.Top = GroupBox2.Top + GroupBox2.Height + 5 : Group壁種類.Visible = True
                ' For semi-walls 1, 2 and 6, Radio性能壁準耐 is disabled and Radio性能壁掃出 checked. For 3,
                ' 4 and 5 it is enabled and checked.
                Radio性能壁準耐.Enabled = False : Radio性能壁掃出.Checked = True
                GoTo Jump26
            Case 49
                If RadioButton準壁2.Checked = False Then Exit Sub
                WorkStyle = 26 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton準壁2.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "準耐力壁2"
                Group壁種類.Left = GroupBox2.Left : Group壁種類.Top = GroupBox2.Top + GroupBox2.Height + 5 : Group壁種類.Visible = True
                Radio性能壁準耐.Enabled = False : Radio性能壁掃出.Checked = True
                GoTo Jump26
                '******************************準耐力壁３**********************************
            Case 50
                If RadioButton準壁3.Checked = False Then Exit Sub
                WorkStyle = 27 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton準壁3.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "準耐力壁3"
                Group壁種類.Left = GroupBox2.Left : Group壁種類.Top = GroupBox2.Top + GroupBox2.Height + 5 : Group壁種類.Visible = True
                Radio性能壁準耐.Enabled = True : Radio性能壁準耐.Checked = True
                GoTo Jump26
            Case 51
                If RadioButton準壁4.Checked = False Then Exit Sub
                WorkStyle = 28 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton準壁4.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "準耐力壁4"
                Group壁種類.Left = GroupBox2.Left : Group壁種類.Top = GroupBox2.Top + GroupBox2.Height + 5 : Group壁種類.Visible = True
                Radio性能壁準耐.Enabled = True : Radio性能壁準耐.Checked = True
                GoTo Jump26
                '******************************準耐力壁５**********************************
            Case 52
                If RadioButton準壁5.Checked = False Then Exit Sub
                WorkStyle = 29 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton準壁5.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "準耐力壁5"
                ' Radio性能壁準耐 is disabled here and enabled again two lines later, so this case ends
                ' with it enabled and checked, like cases 3 and 4.
                Radio性能壁準耐.Enabled = False
                Group壁種類.Left = GroupBox2.Left : Group壁種類.Top = GroupBox2.Top + GroupBox2.Height + 5 : Group壁種類.Visible = True
                Radio性能壁準耐.Enabled = True : Radio性能壁準耐.Checked = True
                GoTo Jump26
                '******************************準耐力壁６**********************************
            Case 53
                If RadioButton準壁6.Checked = False Then Exit Sub
                WorkStyle = 30 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton準壁6.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "準耐力壁6"
                Group壁種類.Left = GroupBox2.Left : Group壁種類.Top = GroupBox2.Top + GroupBox2.Height + 5 : Group壁種類.Visible = True
                Radio性能壁準耐.Enabled = False : Radio性能壁掃出.Checked = True
                GoTo Jump26
            Case 54
                If RadioButton特殊壁.Checked = False Then Exit Sub
                ' Special wall is WorkStyle 34. Group特壁倍率 sits directly under GroupBox2 with no
                ' gap, and Group特筋かい sits to its right at the same top. Radio特壁筋なし is checked. The
                ' shared tail clears and hides ListBox8 for this WorkStyle.
                WorkStyle = 34 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊壁.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁"
                Group特壁倍率.Left = GroupBox2.Left : Group特筋かい.Left = Group特壁倍率.Left + Group特壁倍率.Width
                Group特壁倍率.Top = GroupBox2.Top + GroupBox2.Height : Group特筋かい.Top = Group特壁倍率.Top
                Group特壁倍率.Visible = True : Group特筋かい.Visible = True : Radio特壁筋なし.Checked = True
                GoTo Jump26
            Case 55
                If RadioButton数値入力.Checked = False Then Exit Sub
                ' Numeric input is WorkStyle 35. In mode 1 it counts as a wall tool, so
                ' WorkLineCount is kept when coming from another wall tool; in other modes it is
                ' always retaken. The prompt depends on the mode, then 属性編集 runs and the handler
                ' returns without a redraw.
                WorkStyle = 35
                If WorkSentakuSyile = 1 Then
                    If KabeSenyoChk = False Then WorkLineCount = LineCount
                    KabeSenyoChk = True
                Else
                    KabeSenyoChk = False : WorkLineCount = LineCount
                End If
                RadioButton数値入力.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "数値入力 "
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 10 Then
                    ToolStripStatusLabel1.Text = "　床の広さ等を入力後、左クリックで位置指定・右クリックで解除"
                ElseIf WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　物置の広さ等を入力後、左クリックで位置指定・右クリックで解除"
                Else
                    ToolStripStatusLabel1.Text = "　壁の長さ等を入力後、左クリックで位置指定・右クリックで解除"
                End If
                属性編集()
                Exit Sub
            Case 56
                If RadioButton入接金物.Checked = False Then Exit Sub
                ' Fastener input is WorkStyle 200 and needs no other setup here.
                WorkStyle = 200 : KabeSenyoChk = False : WorkLineCount = LineCount : RadioButton入接金物.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　位置を左クリック　柱がないところは入力不可" : ToolStripStatusLabel3.Text = "入力接合金物"
                '******************************制震金具**********************************
            Case 57
                If RadioButton制震金具.Checked = False Then Exit Sub
                ' Damper fittings are WorkStyle 36. The menus, both group boxes and main_bord are
                ' locked, but not the toolbar. HiutiChk is set to 3 before OffsetBord opens, and
                ' the handler returns without a redraw.
                WorkStyle = 36 : KabeSenyoChk = False : WorkLineCount = LineCount : RadioButton制震金具.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　金具方向選択後、柱位置を左クリックする" : ToolStripStatusLabel3.Text = "制震金具配置"
                ファイルToolStripMenuItem.Enabled = False : 読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False : 通り芯編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False : 印刷ToolStripMenuItem.Enabled = False
                ツールToolStripMenuItem.Enabled = False : 環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                GroupBox1.Enabled = False : GroupBox2.Enabled = False
                main_bord.Enabled = False
                HiutiChk = 3
                OffsetBord.Show()
                Exit Sub
            Case 58
                If RadioButton特殊A.Checked = False Then Exit Sub
                ' Special walls A to T share one pattern: a Tag of n gives WorkStyle n − 18, so
                ' Tag 58 gives 40 and Tag 77 gives 59, with the wall-tool WorkLineCount guard.
                ' ListBox8 is widened to 430, and the shared tail calls リスト８１表示 for WorkStyle 40
                ' to 59. Example: Tag 65 (特殊H) gives WorkStyle 47.
                WorkStyle = 40 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊A.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁A" : ListBox8.Width = 430
                GoTo Jump26
            Case 59
                If RadioButton特殊B.Checked = False Then Exit Sub
                WorkStyle = 41 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊B.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁B" : ListBox8.Width = 430
                GoTo Jump26
            Case 60
                If RadioButton特殊C.Checked = False Then Exit Sub
                WorkStyle = 42 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊C.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁C" : ListBox8.Width = 430
                GoTo Jump26
            Case 61
                If RadioButton特殊D.Checked = False Then Exit Sub
                WorkStyle = 43 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊D.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁D" : ListBox8.Width = 430
                GoTo Jump26
            Case 62
                If RadioButton特殊E.Checked = False Then Exit Sub
                WorkStyle = 44 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊E.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁E" : ListBox8.Width = 430
                GoTo Jump26
            Case 63
                If RadioButton特殊F.Checked = False Then Exit Sub
                WorkStyle = 45 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊F.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁F" : ListBox8.Width = 430
                GoTo Jump26
            Case 64
                If RadioButton特殊G.Checked = False Then Exit Sub
                WorkStyle = 46 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊G.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁G" : ListBox8.Width = 430
                GoTo Jump26
            Case 65
                If RadioButton特殊H.Checked = False Then Exit Sub
                WorkStyle = 47 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊H.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁H" : ListBox8.Width = 430
                GoTo Jump26
            Case 66
                If RadioButton特殊I.Checked = False Then Exit Sub
                WorkStyle = 48 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊I.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁I" : ListBox8.Width = 430
                GoTo Jump26
            Case 67
                If RadioButton特殊J.Checked = False Then Exit Sub
                WorkStyle = 49 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊J.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁J" : ListBox8.Width = 430
                GoTo Jump26
            Case 68
                If RadioButton特殊K.Checked = False Then Exit Sub
                WorkStyle = 50 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊K.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁K" : ListBox8.Width = 430
                GoTo Jump26
            Case 69
                If RadioButton特殊L.Checked = False Then Exit Sub
                WorkStyle = 51 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊L.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁L" : ListBox8.Width = 430
                GoTo Jump26
            Case 70
                If RadioButton特殊M.Checked = False Then Exit Sub
                WorkStyle = 52 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊M.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁M" : ListBox8.Width = 430
                GoTo Jump26
            Case 71
                If RadioButton特殊N.Checked = False Then Exit Sub
                WorkStyle = 53 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊N.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁N" : ListBox8.Width = 430
                GoTo Jump26
            Case 72
                If RadioButton特殊O.Checked = False Then Exit Sub
                WorkStyle = 54 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊O.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁O" : ListBox8.Width = 430
                GoTo Jump26
            Case 73
                If RadioButton特殊P.Checked = False Then Exit Sub
                WorkStyle = 55 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊P.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁P" : ListBox8.Width = 430
                GoTo Jump26
            Case 74
                If RadioButton特殊Q.Checked = False Then Exit Sub
                WorkStyle = 56 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊Q.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁Q" : ListBox8.Width = 430
                GoTo Jump26
            Case 75
                If RadioButton特殊R.Checked = False Then Exit Sub
                WorkStyle = 57 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊R.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁R" : ListBox8.Width = 430
                GoTo Jump26
            Case 76
                If RadioButton特殊S.Checked = False Then Exit Sub
                WorkStyle = 58 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊S.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁S" : ListBox8.Width = 430
                GoTo Jump26
            Case 77
                If RadioButton特殊T.Checked = False Then Exit Sub
                WorkStyle = 59 : If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                RadioButton特殊T.FlatStyle = FlatStyle.Popup : ToolStripStatusLabel3.Text = "特殊壁T" : ListBox8.Width = 430
                GoTo Jump26

            Case 110
                If RadioButton三角編集.Checked = False Then Exit Sub
                ' Vertex edit is WorkStyle 110, and SentakuZumiChk is cleared. Each listed mode
                ' gets an area-select prompt and a label. Modes 2, 5, 7 and 13 have no branch and
                ' keep their previous prompt. ReHukusyaChk is cleared and 戻る disabled.
                WorkStyle = 110 : KabeSenyoChk = False : RadioButton三角編集.FlatStyle = FlatStyle.Popup : SentakuZumiChk = False
                If WorkSentakuSyile = 0 Then
                    ToolStripStatusLabel1.Text = "　編集する頂点（端点）をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ToolStripStatusLabel3.Text = "三角補助編集"
                ElseIf WorkSentakuSyile = 10 Then
                    ToolStripStatusLabel1.Text = "　編集する頂点（端点）をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ToolStripStatusLabel3.Text = "三角補助編集"
                ElseIf WorkSentakuSyile = 1 Then
                    ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ToolStripStatusLabel3.Text = "耐壁補助編集"
                ElseIf WorkSentakuSyile = 9 Then
                    ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ToolStripStatusLabel3.Text = "準耐補助編集"
                ElseIf WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ToolStripStatusLabel3.Text = "補助線編集"
                ElseIf WorkSentakuSyile = 8 Then
                    ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ToolStripStatusLabel3.Text = "床区画編集"
                ElseIf WorkSentakuSyile = 11 Then
                    ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ToolStripStatusLabel3.Text = "床剛補助編集"
                ElseIf WorkSentakuSyile = 12 Then
                    ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ToolStripStatusLabel3.Text = "面積ﾗｲﾝ編集"
                End If
                ReHukusyaChk = False
                ToolStrip戻る.Enabled = False : 戻るToolStripMenuItem.Enabled = False

            Case 111
                If RadioButton計測.Checked = False Then Exit Sub
                ' Measure is WorkStyle 111. Panel計測 is shown with an empty result label. The reset
                ' at the next change hides the panel again.
                WorkStyle = 111 : KabeSenyoChk = False : RadioButton計測.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　計測の始点を左クリック " : ToolStripStatusLabel3.Text = "計測"
                ToolStrip戻る.Enabled = False : 戻るToolStripMenuItem.Enabled = False
                Panel計測.Visible = True : Label計測表示.Text = ""

            Case 112
                If RadioButton選択2.Checked = False Then Exit Sub
                ' The second edit tool is WorkStyle 112. Its area-select prompt names what is
                ' edited in modes 11 and 13, and a general prompt covers every other mode.
                WorkStyle = 112 : KabeSenyoChk = False : RadioButton選択2.FlatStyle = FlatStyle.Popup
                If WorkSentakuSyile = 11 Then
                    ToolStripStatusLabel1.Text = "　編集する火打ちをエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ElseIf WorkSentakuSyile = 13 Then
                    ToolStripStatusLabel1.Text = "　編集する壁長さをエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    ToolStripStatusLabel1.Text = "　編集する壁をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
                ToolStripStatusLabel3.Text = "編集2"
            Case 120
                If RadioButton床面積ライン.Checked = False Then Exit Sub
                ' The six line tools from Tag 120 to 125 each set WorkStyle equal to their Tag.
                ' The first four use the polygon prompt, and the last two ask for a start point.
                WorkStyle = 120 : KabeSenyoChk = False : RadioButton床面積ライン.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel3.Text = "床面積ﾗｲﾝ"
                ToolStripStatusLabel1.Text = "　左クリックで入力、閉じる前の点で右クリックし確定、戻る場合「Esc」または「戻る」ボタン"
            Case 121
                If RadioButton屋根ライン.Checked = False Then Exit Sub
                WorkStyle = 121 : KabeSenyoChk = False : RadioButton屋根ライン.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel3.Text = "屋根ﾗｲﾝ"
                ToolStripStatusLabel1.Text = "　左クリックで入力、閉じる前の点で右クリックし確定、戻る場合「Esc」または「戻る」ボタン"
            Case 122
                If RadioButtonバルライン.Checked = False Then Exit Sub
                WorkStyle = 122 : KabeSenyoChk = False : RadioButtonバルライン.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel3.Text = "ﾊﾞﾙｺﾆｰﾗｲﾝ"
                ToolStripStatusLabel1.Text = "　左クリックで入力、閉じる前の点で右クリックし確定、戻る場合「Esc」または「戻る」ボタン"
            Case 123
                If RadioButton小屋裏ライン.Checked = False Then Exit Sub
                WorkStyle = 123 : KabeSenyoChk = False : RadioButton小屋裏ライン.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel3.Text = "小屋裏ﾗｲﾝ"
                ToolStripStatusLabel1.Text = "　左クリックで入力、閉じる前の点で右クリックし確定、戻る場合「Esc」または「戻る」ボタン"
            Case 124
                If RadioButton外壁ライン.Checked = False Then Exit Sub
                WorkStyle = 124 : KabeSenyoChk = False : RadioButton外壁ライン.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel3.Text = "外壁ﾗｲﾝ"
                ToolStripStatusLabel1.Text = "　始点を左クリック"
            Case 125
                If RadioButton内壁ライン.Checked = False Then Exit Sub
                WorkStyle = 125 : KabeSenyoChk = False : RadioButton内壁ライン.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel3.Text = "内壁ﾗｲﾝ"
                ToolStripStatusLabel1.Text = "　始点を左クリック"
            Case 300
                If RadioButton境界線.Checked = False Then Exit Sub
                ' Display range is WorkStyle 300. Its menu item is forced on and locked; the reset
                ' block re-enables it on the next change.
                WorkStyle = 300 : KabeSenyoChk = False : RadioButton境界線.FlatStyle = FlatStyle.Popup
                ToolStripStatusLabel3.Text = "表示座標範囲"
                ToolStripStatusLabel1.Text = "　始点を左クリック"
                表示座標範囲線表示ToolStripMenuItem.Checked = True
                表示座標範囲線表示ToolStripMenuItem.Enabled = False
        End Select
        ' GamenSaihyojiChk acts as a one-shot skip. If it is already set, this pass clears it and
        ' does not redraw; otherwise the board is redrawn.
        If GamenSaihyojiChk = True Then
            GamenSaihyojiChk = False
        Else
            GamenSaihyoji()
        End If

        ' Focus returns to main_bord so keyboard input goes to the drawing board under the new
        ' tool.
        main_bord.Focus()
        Cursor.Current = Cursors.Default
        ' This exit keeps the cases that end normally from falling into the Jump26 tail, which is
        ' reached only by GoTo.
        Exit Sub

Jump26:
        ' The tail chooses the list by WorkStyle range: 8–17 plain walls, 34 special wall, 25–30
        ' semi-walls, 40–59 special walls A–T. Here TutiKABEBairituChk is compared with False, and
        ' the cases above compare it with 0; in Visual Basic both tests agree. For plain walls,
        ' リスト８表示 runs only while KabeNyuryokujiSiyouChk is set; otherwise ListBox8 stays hidden
        ' from the reset.
        If WorkStyle >= 8 And WorkStyle <= 17 Then
            If TutiKABEBairituChk = False Then
                If KabeNyuryokujiSiyouChk = True Then リスト８表示()
            Else
                ListBox8.Items.Clear()
                ListBox8.Visible = False
            End If
        ElseIf WorkStyle = 34 Then
            ListBox8.Items.Clear()
            ListBox8.Visible = False
        ElseIf WorkStyle >= 25 And WorkStyle <= 30 Then
            リスト８２表示()
        ElseIf WorkStyle >= 40 And WorkStyle <= 59 Then
            リスト８１表示()
        End If
        ' Same one-shot redraw skip as after the Select.
        If GamenSaihyojiChk = True Then
            GamenSaihyojiChk = False
        Else
            GamenSaihyoji()
        End If
        ' Every tool that reaches the tail clears both search flags and ends with the start-point
        ' prompt. That prompt replaces any text a case set before jumping here.
        TansenSakujoChk = False : EriaSerchChk = False
        ToolStripStatusLabel1.Text = "　始点を左クリック"
        main_bord.Focus()
        Cursor.Current = Cursors.Default

    End Sub
End Class
