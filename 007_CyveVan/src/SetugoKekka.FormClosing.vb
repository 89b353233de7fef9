' Handles the closing of the results window and hands control back to the main drawing form
' maincad, with the shared mode value KekkaFormChk deciding what is restored. For modes 0 and 1 it
' first records this window's state, size and position into row 0 or 1 of the shared array
' SetugoKekkaGamen; mode 1 also records the selected radio options. It then clears
' SetugoKekkaFormChk, resets the toolbar icons and, for modes 0 to 3, re-enables maincad's menus,
' toolbars and panels. Mode 0 also rebuilds the drawing-tool radio selections from PointStyle,
' WorkSentakuSyile and WorkStyle. Every path then syncs Timer2 with JidoHozonChk, redraws through
' GamenSaihyoji and focuses main_bord, all under a wait cursor.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form


    Private Sub SetugoKekka_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim text As String = ""

        ' KekkaFormChk picks the row of SetugoKekkaGamen that receives this window's geometry: 0
        ' writes row 0 and 1 writes row 1. Modes 2 and 3 save nothing here, so their geometry is
        ' not kept between openings.
        If KekkaFormChk = 0 Then
            ' Width, height, left and top are stored only when the window is Normal. This keeps a
            ' maximized or minimized close from overwriting the last normal bounds. For example,
            ' closing while maximized updates only column 0 and leaves the earlier width in column
            ' 1.
            If Me.WindowState = FormWindowState.Normal Then
                SetugoKekkaGamen(0, 0) = Me.WindowState
                SetugoKekkaGamen(0, 1) = Me.Width
                SetugoKekkaGamen(0, 2) = Me.Height
                SetugoKekkaGamen(0, 3) = Me.Left
                SetugoKekkaGamen(0, 4) = Me.Top
            Else
                SetugoKekkaGamen(0, 0) = Me.WindowState
            End If

        ElseIf KekkaFormChk = 1 Then
            If Me.WindowState = FormWindowState.Normal Then
                SetugoKekkaGamen(1, 0) = Me.WindowState
                SetugoKekkaGamen(1, 1) = Me.Width
                SetugoKekkaGamen(1, 2) = Me.Height
                SetugoKekkaGamen(1, 3) = Me.Left
                SetugoKekkaGamen(1, 4) = Me.Top
            Else
                SetugoKekkaGamen(1, 0) = Me.WindowState
            End If
            ' Column 5 holds an index from 0 to 3 for the checked display option and column 6
            ' holds 0 or 1 for the checked floor. If none of the buttons in a group is checked,
            ' the earlier stored value stays. If several were checked, the last matching line
            ' would win.
            If Me.Radio耐力壁線.Checked = True Then SetugoKekkaGamen(1, 5) = 0
            If Me.Radio火打梁.Checked = True Then SetugoKekkaGamen(1, 5) = 1
            If Me.Radio床倍率.Checked = True Then SetugoKekkaGamen(1, 5) = 2
            If Me.Radio胴差柱.Checked = True Then SetugoKekkaGamen(1, 5) = 3
            If Me.Radio１階.Checked = True Then SetugoKekkaGamen(1, 6) = 0
            If Me.Radio２階.Checked = True Then SetugoKekkaGamen(1, 6) = 1

            ' The flag is cleared before zokuseihensyu1 is closed. Later checks of
            ' ZokuseiHensyu1FormChk then treat that form as closed. This runs only in mode 1.
            If ZokuseiHensyu1FormChk = True Then
                ZokuseiHensyu1FormChk = False
                zokuseihensyu1.Close()
            End If
        End If

        ' The wait cursor covers all the re-enabling below and is set back to Default just before
        ' the final redraw.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Marks this results window as no longer open for the rest of the program. The next
        ' statements then put every toolbar button back to its plain image, the "1" variants. The
        ' mode branches below swap a selected floor to its "2" image.
        SetugoKekkaFormChk = False

        'メインフォームのアイコン変更　
        maincad.ToolStrip概要.Image = My.Resources.Settei1
        maincad.ToolStrip１階.Image = My.Resources.K1f1
        maincad.ToolStrip２階.Image = My.Resources.K2f1
        maincad.ToolStrip３階.Image = My.Resources.K3f1
        maincad.ToolStrip計算結果.Image = My.Resources.keisan01
        maincad.ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
        maincad.ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
        maincad.ToolStrip斜め軸組.Image = My.Resources.Njiku1

        If KekkaFormChk = 0 Then
            ' The hardware-display menu items are reset only when SudoriChk is False. In that case
            ' display mode KanaHyojiCHK becomes 1, SetugoHeimenChk becomes 0, and only the first
            ' of the three display items stays checked.
            If SudoriChk = False Then
                KanaHyojiCHK = 1
                SetugoHeimenChk = 0
                maincad.金物平面表示ToolStripMenuItem.Checked = True
                maincad.金物Ｎ値平面表示ToolStripMenuItem.Checked = False
                maincad.金物い平面表示無ToolStripMenuItem.Checked = False

                maincad.金物平面表示ToolStripMenuItem.Enabled = True
                maincad.金物Ｎ値平面表示ToolStripMenuItem.Enabled = True
                maincad.金物い平面表示無ToolStripMenuItem.Enabled = True
                maincad.金物数量一覧ToolStripMenuItem.Enabled = True

            End If


            ' KaiHyoji 0 returns to floor 1; any other value returns to floor 2. Kaisu is set to
            ' match, and the chosen floor's toolbar button is checked and shown with its "2"
            ' image.
            If KaiHyoji = 0 Then
                '１階表示
                maincad.ToolStrip１階.Checked = True
                maincad.ToolStrip１階.Image = My.Resources.K1f2
                Kaisu = 1
                ' On floor 1, Kaidate 0 hides the three level radio buttons. Any other value shows
                ' them, with the lower-level button disabled and the current-level button checked.
                If Kaidate = 0 Then
                    maincad.RadioButton下階.Visible = False
                    maincad.RadioButton当階.Visible = False
                    maincad.RadioButton上階.Visible = False
                Else
                    maincad.RadioButton下階.Visible = True
                    maincad.RadioButton当階.Visible = True
                    maincad.RadioButton上階.Visible = True

                    maincad.RadioButton下階.Enabled = False
                    maincad.RadioButton当階.Enabled = True
                    maincad.RadioButton上階.Enabled = True
                    maincad.RadioButton当階.Checked = True
                End If
            Else
                maincad.ToolStrip２階.Checked = True
                maincad.ToolStrip２階.Image = My.Resources.K2f2
                Kaisu = 2
                ' On floor 2, Kaidate 1 disables both the lower- and upper-level buttons, and
                ' Kaidate 2 leaves the upper-level button enabled. Any other Kaidate value leaves
                ' the three buttons exactly as they were.
                If Kaidate = 1 Then
                    maincad.RadioButton下階.Enabled = False
                    maincad.RadioButton当階.Enabled = True
                    maincad.RadioButton上階.Enabled = False
                    maincad.RadioButton当階.Checked = True
                ElseIf Kaidate = 2 Then
                    maincad.RadioButton下階.Enabled = False
                    maincad.RadioButton当階.Enabled = True
                    maincad.RadioButton上階.Enabled = True
                    maincad.RadioButton当階.Checked = True
                End If
            End If

            ' Axis display is turned off and SaihyijiTyuoChk is raised before the redraw at the
            ' end of the handler.
            JikuHyoji = 0
            SaihyijiTyuoChk = True

            maincad.main_bord.Visible = True

            ' This pass unchecks the radio button that matches the current PointStyle,
            ' WorkSentakuSyile and WorkStyle. A RadioButton raises CheckedChanged only when its
            ' value actually changes. The second pass below sets the same button back to True,
            ' which is then a real change, so its handlers run again even if the button was
            ' already checked when the window closed.
            If PointStyle = 3 Then
                maincad.RadioButtonグリッド.Checked = False
            End If
            If PointStyle = 0 Then
                maincad.RadioButtonフリー.Checked = False
            End If
            If PointStyle = 1 Then
                maincad.RadioButton端点.Checked = False
            End If
            If PointStyle = 2 Then
                maincad.RadioButton交点.Checked = False
            End If
            If PointStyle = 5 Then
                maincad.RadioButton線上点.Checked = False
            End If
            If PointStyle = 6 Then
                maincad.RadioButton直角点.Checked = False
            End If
            If PointStyle = 4 Then
                maincad.RadioButton中点.Checked = False
            End If

            ' WorkSentakuSyile values 0 to 11 each map to one input-mode button. The mapping here
            ' must match the second pass exactly, or a button would be unchecked and never
            ' re-checked.
            If WorkSentakuSyile = 0 Then
                maincad.RadioButton床入力.Checked = False
            End If
            If WorkSentakuSyile = 1 Then
                maincad.RadioButton壁入力.Checked = False
            End If
            If WorkSentakuSyile = 3 Then
                maincad.RadioButton柱入力.Checked = False
            End If
            If WorkSentakuSyile = 4 Then
                maincad.RadioButton梁入力.Checked = False
            End If
            If WorkSentakuSyile = 6 Then
                maincad.RadioButton小屋裏物置.Checked = False
            End If
            If WorkSentakuSyile = 7 Then
                maincad.RadioButton部屋線消去.Checked = False
            End If
            If WorkSentakuSyile = 2 Then
                maincad.RadioButton通り芯入力.Checked = False
            End If
            If WorkSentakuSyile = 5 Then
                maincad.RadioButton床面積入力.Checked = False
            End If
            If WorkSentakuSyile = 10 Then
                maincad.RadioButtonバルコニー.Checked = False
            End If
            If WorkSentakuSyile = 9 Then
                maincad.RadioButton準耐力壁.Checked = False
            End If
            If WorkSentakuSyile = 11 Then
                maincad.RadioButton床剛性.Checked = False
            End If
            If WorkSentakuSyile = 8 Then
                maincad.RadioButton耐力壁線.Checked = False
            End If

            ' WorkStyle 0 to 36 and 40 to 59 each map to one tool button. A value with no matching
            ' line changes no button in either pass.
            If WorkStyle = 0 Then
                maincad.RadioButton補助線.Checked = False
            End If
            If WorkStyle = 1 Then
                maincad.RadioButton単線削除.Checked = False
            End If
            If WorkStyle = 2 Then
                maincad.RadioButtonエリア削除.Checked = False
            End If
            If WorkStyle = 3 Then
                maincad.RadioButton四角床.Checked = False
            End If
            If WorkStyle = 4 Then
                maincad.RadioButton移動.Checked = False
            End If
            If WorkStyle = 5 Then
                maincad.RadioButton複写.Checked = False
            End If
            If WorkStyle = 6 Then
                maincad.RadioButton選択.Checked = False
            End If
            If WorkStyle = 7 Then
                maincad.RadioButton三角床.Checked = False
            End If
            If WorkStyle = 8 Then
                maincad.RadioButton壁05.Checked = False
            End If
            If WorkStyle = 9 Then
                maincad.RadioButton壁10.Checked = False
            End If
            If WorkStyle = 10 Then
                maincad.RadioButton壁15.Checked = False
            End If
            If WorkStyle = 11 Then
                maincad.RadioButton壁20.Checked = False
            End If
            If WorkStyle = 12 Then
                maincad.RadioButton壁25.Checked = False
            End If
            If WorkStyle = 13 Then
                maincad.RadioButton壁30.Checked = False
            End If
            If WorkStyle = 14 Then
                maincad.RadioButton壁35.Checked = False
            End If
            If WorkStyle = 15 Then
                maincad.RadioButton壁40.Checked = False
            End If
            If WorkStyle = 16 Then
                maincad.RadioButton壁45.Checked = False
            End If
            If WorkStyle = 17 Then
                maincad.RadioButton壁50.Checked = False
            End If
            If WorkStyle = 18 Then
                maincad.RadioButton平行複写.Checked = False
            End If
            If WorkStyle = 19 Then
                maincad.RadioButton単柱.Checked = False
            End If
            If WorkStyle = 20 Then
                maincad.RadioButton梁配置.Checked = False
            End If
            If WorkStyle = 21 Then
                maincad.RadioButtonＸ方向.Checked = False
            End If
            If WorkStyle = 22 Then
                maincad.RadioButtonＹ方向.Checked = False
            End If
            If WorkStyle = 23 Then
                maincad.RadioButton通し柱.Checked = False
            End If
            If WorkStyle = 24 Then
                maincad.RadioButton出隅柱.Checked = False
            End If
            If WorkStyle = 25 Then
                maincad.RadioButton準壁1.Checked = False
            End If
            If WorkStyle = 26 Then
                maincad.RadioButton準壁2.Checked = False
            End If
            If WorkStyle = 27 Then
                maincad.RadioButton準壁3.Checked = False
            End If
            If WorkStyle = 28 Then
                maincad.RadioButton準壁4.Checked = False
            End If
            If WorkStyle = 29 Then
                maincad.RadioButton準壁5.Checked = False
            End If
            If WorkStyle = 30 Then
                maincad.RadioButton準壁6.Checked = False
            End If
            If WorkStyle = 31 Then
                maincad.RadioButton多角入力.Checked = False
            End If
            If WorkStyle = 32 Then
                maincad.RadioButton火打.Checked = False
            End If
            If WorkStyle = 33 Then
                maincad.RadioButton耐壁線.Checked = False
            End If
            If WorkStyle = 34 Then
                maincad.RadioButton特殊壁.Checked = False
            End If
            If WorkStyle = 35 Then
                maincad.RadioButton数値入力.Checked = False
            End If
            If WorkStyle = 36 Then
                maincad.RadioButton制震金具.Checked = False
            End If
            If WorkStyle = 40 Then
                maincad.RadioButton特殊A.Checked = False
            End If
            If WorkStyle = 41 Then
                maincad.RadioButton特殊B.Checked = False
            End If
            If WorkStyle = 42 Then
                maincad.RadioButton特殊C.Checked = False
            End If
            If WorkStyle = 43 Then
                maincad.RadioButton特殊D.Checked = False
            End If
            If WorkStyle = 44 Then
                maincad.RadioButton特殊E.Checked = False
            End If
            If WorkStyle = 45 Then
                maincad.RadioButton特殊F.Checked = False
            End If
            If WorkStyle = 46 Then
                maincad.RadioButton特殊G.Checked = False
            End If
            If WorkStyle = 47 Then
                maincad.RadioButton特殊H.Checked = False
            End If
            If WorkStyle = 48 Then
                maincad.RadioButton特殊I.Checked = False
            End If
            If WorkStyle = 49 Then
                maincad.RadioButton特殊J.Checked = False
            End If
            If WorkStyle = 50 Then
                maincad.RadioButton特殊K.Checked = False
            End If
            If WorkStyle = 51 Then
                maincad.RadioButton特殊L.Checked = False
            End If
            If WorkStyle = 52 Then
                maincad.RadioButton特殊M.Checked = False
            End If
            If WorkStyle = 53 Then
                maincad.RadioButton特殊N.Checked = False
            End If
            If WorkStyle = 54 Then
                maincad.RadioButton特殊O.Checked = False
            End If
            If WorkStyle = 55 Then
                maincad.RadioButton特殊P.Checked = False
            End If
            If WorkStyle = 56 Then
                maincad.RadioButton特殊Q.Checked = False
            End If
            If WorkStyle = 57 Then
                maincad.RadioButton特殊R.Checked = False
            End If
            If WorkStyle = 58 Then
                maincad.RadioButton特殊S.Checked = False
            End If
            If WorkStyle = 59 Then
                maincad.RadioButton特殊T.Checked = False
            End If

            ' Second pass: the same buttons are checked again in the same grouping, point style
            ' first, then input mode, then tool. The order decides which CheckedChanged handlers
            ' run first.
            If PointStyle = 3 Then
                maincad.RadioButtonグリッド.Checked = True
            End If
            If PointStyle = 0 Then
                maincad.RadioButtonフリー.Checked = True
            End If
            If PointStyle = 1 Then
                maincad.RadioButton端点.Checked = True
            End If
            If PointStyle = 2 Then
                maincad.RadioButton交点.Checked = True
            End If
            If PointStyle = 5 Then
                maincad.RadioButton線上点.Checked = True
            End If
            If PointStyle = 6 Then
                maincad.RadioButton直角点.Checked = True
            End If
            If PointStyle = 4 Then
                maincad.RadioButton中点.Checked = True
            End If

            ' Re-checks the input-mode button for WorkSentakuSyile. The value-to-button mapping is
            ' the same as in the uncheck pass above.
            If WorkSentakuSyile = 0 Then
                maincad.RadioButton床入力.Checked = True
            End If
            If WorkSentakuSyile = 1 Then
                maincad.RadioButton壁入力.Checked = True
            End If
            If WorkSentakuSyile = 3 Then
                maincad.RadioButton柱入力.Checked = True
            End If
            If WorkSentakuSyile = 4 Then
                maincad.RadioButton梁入力.Checked = True
            End If
            If WorkSentakuSyile = 6 Then
                maincad.RadioButton小屋裏物置.Checked = True
            End If
            If WorkSentakuSyile = 7 Then
                maincad.RadioButton部屋線消去.Checked = True
            End If
            If WorkSentakuSyile = 2 Then
                maincad.RadioButton通り芯入力.Checked = True
            End If
            If WorkSentakuSyile = 5 Then
                maincad.RadioButton床面積入力.Checked = True
            End If
            If WorkSentakuSyile = 10 Then
                maincad.RadioButtonバルコニー.Checked = True
            End If
            If WorkSentakuSyile = 9 Then
                maincad.RadioButton準耐力壁.Checked = True
            End If
            If WorkSentakuSyile = 11 Then
                maincad.RadioButton床剛性.Checked = True
            End If
            If WorkSentakuSyile = 8 Then
                maincad.RadioButton耐力壁線.Checked = True
            End If

            ' Re-checks the tool button for WorkStyle. The value-to-button mapping is the same as
            ' in the uncheck pass above.
            If WorkStyle = 0 Then
                maincad.RadioButton補助線.Checked = True
            End If
            If WorkStyle = 1 Then
                maincad.RadioButton単線削除.Checked = True
            End If
            If WorkStyle = 2 Then
                maincad.RadioButtonエリア削除.Checked = True
            End If
            If WorkStyle = 3 Then
                maincad.RadioButton四角床.Checked = True
            End If
            If WorkStyle = 4 Then
                maincad.RadioButton移動.Checked = True
            End If
            If WorkStyle = 5 Then
                maincad.RadioButton複写.Checked = True
            End If
            If WorkStyle = 6 Then
                maincad.RadioButton選択.Checked = True
            End If
            If WorkStyle = 7 Then
                maincad.RadioButton三角床.Checked = True
            End If
            If WorkStyle = 8 Then
                maincad.RadioButton壁05.Checked = True
            End If
            If WorkStyle = 9 Then
                maincad.RadioButton壁10.Checked = True
            End If
            If WorkStyle = 10 Then
                maincad.RadioButton壁15.Checked = True
            End If
            If WorkStyle = 11 Then
                maincad.RadioButton壁20.Checked = True
            End If
            If WorkStyle = 12 Then
                maincad.RadioButton壁25.Checked = True
            End If
            If WorkStyle = 13 Then
                maincad.RadioButton壁30.Checked = True
            End If
            If WorkStyle = 14 Then
                maincad.RadioButton壁35.Checked = True
            End If
            If WorkStyle = 15 Then
                maincad.RadioButton壁40.Checked = True
            End If
            If WorkStyle = 16 Then
                maincad.RadioButton壁45.Checked = True
            End If
            If WorkStyle = 17 Then
                maincad.RadioButton壁50.Checked = True
            End If
            If WorkStyle = 18 Then
                maincad.RadioButton平行複写.Checked = True
            End If
            If WorkStyle = 19 Then
                maincad.RadioButton単柱.Checked = True
            End If
            If WorkStyle = 20 Then
                maincad.RadioButton梁配置.Checked = True
            End If
            If WorkStyle = 21 Then
                maincad.RadioButtonＸ方向.Checked = True
            End If
            If WorkStyle = 22 Then
                maincad.RadioButtonＹ方向.Checked = True
            End If
            If WorkStyle = 23 Then
                maincad.RadioButton通し柱.Checked = True
            End If
            If WorkStyle = 24 Then
                maincad.RadioButton出隅柱.Checked = True
            End If
            If WorkStyle = 25 Then
                maincad.RadioButton準壁1.Checked = True
            End If
            If WorkStyle = 26 Then
                maincad.RadioButton準壁2.Checked = True
            End If
            If WorkStyle = 27 Then
                maincad.RadioButton準壁3.Checked = True
            End If
            If WorkStyle = 28 Then
                maincad.RadioButton準壁4.Checked = True
            End If
            If WorkStyle = 29 Then
                maincad.RadioButton準壁5.Checked = True
            End If
            If WorkStyle = 30 Then
                maincad.RadioButton準壁6.Checked = True
            End If
            If WorkStyle = 31 Then
                maincad.RadioButton多角入力.Checked = True
            End If
            If WorkStyle = 32 Then
                maincad.RadioButton火打.Checked = True
            End If
            If WorkStyle = 33 Then
                maincad.RadioButton耐壁線.Checked = True
            End If
            If WorkStyle = 34 Then
                maincad.RadioButton特殊壁.Checked = True
            End If
            If WorkStyle = 35 Then
                maincad.RadioButton数値入力.Checked = True
            End If
            If WorkStyle = 36 Then
                maincad.RadioButton制震金具.Checked = True
            End If
            If WorkStyle = 40 Then
                maincad.RadioButton特殊A.Checked = True
            End If
            If WorkStyle = 41 Then
                maincad.RadioButton特殊B.Checked = True
            End If
            If WorkStyle = 42 Then
                maincad.RadioButton特殊C.Checked = True
            End If
            If WorkStyle = 43 Then
                maincad.RadioButton特殊D.Checked = True
            End If
            If WorkStyle = 44 Then
                maincad.RadioButton特殊E.Checked = True
            End If
            If WorkStyle = 45 Then
                maincad.RadioButton特殊F.Checked = True
            End If
            If WorkStyle = 46 Then
                maincad.RadioButton特殊G.Checked = True
            End If
            If WorkStyle = 47 Then
                maincad.RadioButton特殊H.Checked = True
            End If
            If WorkStyle = 48 Then
                maincad.RadioButton特殊I.Checked = True
            End If
            If WorkStyle = 49 Then
                maincad.RadioButton特殊J.Checked = True
            End If
            If WorkStyle = 50 Then
                maincad.RadioButton特殊K.Checked = True
            End If
            If WorkStyle = 51 Then
                maincad.RadioButton特殊L.Checked = True
            End If
            If WorkStyle = 52 Then
                maincad.RadioButton特殊M.Checked = True
            End If
            If WorkStyle = 53 Then
                maincad.RadioButton特殊N.Checked = True
            End If
            If WorkStyle = 54 Then
                maincad.RadioButton特殊O.Checked = True
            End If
            If WorkStyle = 55 Then
                maincad.RadioButton特殊P.Checked = True
            End If
            If WorkStyle = 56 Then
                maincad.RadioButton特殊Q.Checked = True
            End If
            If WorkStyle = 57 Then
                maincad.RadioButton特殊R.Checked = True
            End If
            If WorkStyle = 58 Then
                maincad.RadioButton特殊S.Checked = True
            End If
            If WorkStyle = 59 Then
                maincad.RadioButton特殊T.Checked = True
            End If

            ' From here on, mode 0 re-enables the editing menus and the coordinate/area panel. It
            ' hides GroupBox3, sub_bord and ShigutiMainBord, so the plan view on main_bord is the
            ' visible work area again.
            maincad.編集ToolStripMenuItem.Enabled = True
            maincad.通り芯編集ToolStripMenuItem.Enabled = True

            maincad.Panel座標面積.Visible = True
            maincad.Panel座標面積.Enabled = True

            maincad.GroupBox3.Visible = False
            maincad.sub_bord.Visible = False

            maincad.ShigutiMainBord.Visible = False

            maincad.ファイルToolStripMenuItem.Enabled = True
            ' Load history is enabled only when KOJIFOLDACount is above zero. With a count of 0
            ' the item keeps whatever state it already had.
            If KOJIFOLDACount > 0 Then
                maincad.読込履歴ToolStripMenuItem.Enabled = True
            End If
            maincad.読込バックデータ保存ToolStripMenuItem.Enabled = True

            maincad.ＤＸＦ出力ToolStripMenuItem.Enabled = True
            maincad.バックＤＡＴＡ読込ToolStripMenuItem.Enabled = True

            maincad.表示ToolStripMenuItem.Enabled = True
            maincad.印刷ToolStripMenuItem.Enabled = True
            maincad.ツールToolStripMenuItem.Enabled = True
            maincad.環境設定ToolStripMenuItem.Enabled = True
            maincad.ヘルプToolStripMenuItem.Enabled = True

            maincad.GroupBox1.Visible = True
            ' Pending window messages are processed here so GroupBox1 is shown before its controls
            ' and the toolbars are enabled.
            Application.DoEvents()

            maincad.Panel入力状態.Enabled = True
            maincad.GroupBox1.Enabled = True
            maincad.GroupBox2.Enabled = True

            ' Re-enables the save, print, view, zoom and pan toolbar buttons, plus the result and
            ' axis-frame buttons, for mode 0.
            maincad.ToolStrip保存.Enabled = True
            maincad.ToolStrip印刷.Enabled = True      '印刷
            maincad.ToolStrip再表示.Enabled = True
            maincad.ToolStrip戻る.Enabled = True
            maincad.ToolStrip標準.Enabled = True
            maincad.ToolStrip拡大１.Enabled = True
            maincad.ToolStrip縮小.Enabled = True
            maincad.ToolStrip拡大２.Enabled = True
            maincad.ToolStrip上移動.Enabled = True
            maincad.ToolStrip下移動.Enabled = True
            maincad.ToolStrip左移動.Enabled = True
            maincad.ToolStrip右移動.Enabled = True

            maincad.ToolStrip計算結果.Enabled = True
            maincad.ToolStripＸ方向軸組.Enabled = True
            maincad.ToolStripＹ方向軸組.Enabled = True
            maincad.ToolStrip斜め軸組.Enabled = True

            maincad.TabControl1.Enabled = True
            maincad.Button接合金物一覧.Enabled = True

            maincad.ToolStrip1.Enabled = True

            'ファイル
            maincad.ToolStrip保存.Enabled = True
            ' Re-enables both save menu items, then main_bord, which ends the mode 0 restore.
            maincad.上書き保存ToolStripMenuItem.Enabled = True
            maincad.名前を付けて保存ToolStripMenuItem.Enabled = True

            maincad.main_bord.Enabled = True

        ElseIf KekkaFormChk = 1 Then
            'メインフォームのアイコン変更
            maincad.ToolStrip概要.Checked = False
            ' Mode 1 unchecks all eight toolbar buttons and again resets their images before
            ' marking one floor. This makes sure no earlier selection stays highlighted.
            maincad.ToolStrip１階.Checked = False
            maincad.ToolStrip２階.Checked = False
            maincad.ToolStrip３階.Checked = False
            maincad.ToolStrip計算結果.Checked = False
            maincad.ToolStripＸ方向軸組.Checked = False
            maincad.ToolStripＹ方向軸組.Checked = False
            maincad.ToolStrip斜め軸組.Checked = False

            maincad.ToolStrip概要.Image = My.Resources.Settei1
            maincad.ToolStrip１階.Image = My.Resources.K1f1
            maincad.ToolStrip２階.Image = My.Resources.K2f1
            maincad.ToolStrip３階.Image = My.Resources.K3f1
            maincad.ToolStrip計算結果.Image = My.Resources.keisan01
            maincad.ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
            maincad.ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
            maincad.ToolStrip斜め軸組.Image = My.Resources.Njiku1

            ' TairyokuKabekaisu 1 or 2 selects floor 1 or 2. Any other value leaves no floor
            ' button checked.
            If TairyokuKabekaisu = 1 Then
                maincad.ToolStrip１階.Checked = True
                maincad.ToolStrip１階.Image = My.Resources.K1f2
            ElseIf TairyokuKabekaisu = 2 Then
                maincad.ToolStrip２階.Checked = True
                maincad.ToolStrip２階.Image = My.Resources.K2f2
            End If

            Application.DoEvents()

            ' Mode 1 re-enables the input panels, toolbar, drawing board and menus. Unlike mode 0,
            ' it does not touch the drawing-tool radio buttons or the hidden sub-panels.
            maincad.Panel入力状態.Enabled = True
            maincad.GroupBox1.Enabled = True
            maincad.GroupBox2.Enabled = True

            maincad.ToolStrip1.Enabled = True

            maincad.main_bord.Enabled = True
            maincad.Panel座標面積.Enabled = True

            maincad.ファイルToolStripMenuItem.Enabled = True
            If KOJIFOLDACount > 0 Then
                maincad.読込履歴ToolStripMenuItem.Enabled = True
            End If

            maincad.編集ToolStripMenuItem.Enabled = True
            maincad.通り芯編集ToolStripMenuItem.Enabled = True

            maincad.表示ToolStripMenuItem.Enabled = True
            maincad.印刷ToolStripMenuItem.Enabled = True
            maincad.ツールToolStripMenuItem.Enabled = True
            maincad.環境設定ToolStripMenuItem.Enabled = True
            maincad.ヘルプToolStripMenuItem.Enabled = True

            maincad.Button接合金物一覧.Enabled = True

            JikuHyoji = 0

        ElseIf KekkaFormChk = 2 Or KekkaFormChk = 3 Then

            ' Modes 2 and 3 share one restore path. It re-enables the menus and also makes
            ' GroupBox2 visible, which the other modes do not do here.
            maincad.ファイルToolStripMenuItem.Enabled = True
            If KOJIFOLDACount > 0 Then
                maincad.読込履歴ToolStripMenuItem.Enabled = True
            End If
            maincad.編集ToolStripMenuItem.Enabled = True
            maincad.通り芯編集ToolStripMenuItem.Enabled = True
            maincad.表示ToolStripMenuItem.Enabled = True
            maincad.印刷ToolStripMenuItem.Enabled = True
            maincad.ツールToolStripMenuItem.Enabled = True
            maincad.環境設定ToolStripMenuItem.Enabled = True
            maincad.ヘルプToolStripMenuItem.Enabled = True

            maincad.GroupBox2.Visible = True

            Application.DoEvents()

            maincad.Panel入力状態.Enabled = True
            maincad.GroupBox1.Enabled = True
            maincad.GroupBox2.Enabled = True
            maincad.ToolStrip1.Enabled = True
            maincad.main_bord.Enabled = True

            maincad.GroupBox1.Visible = True
            ' A 100 ms pause and another message pump give the main form time to repaint GroupBox1
            ' before the redraw at the end.
            System.Threading.Thread.Sleep(100)
            Application.DoEvents()

            ' KekkaFormChk is rewritten only after every test of it in this handler. It becomes 1
            ' when the floor-rigidity or bearing-wall-line button is checked and 0 otherwise,
            ' which sets the mode for the next use elsewhere.
            If maincad.RadioButton床剛性.Checked = True Or maincad.RadioButton耐力壁線.Checked = True Then
                KekkaFormChk = 1
            Else
                KekkaFormChk = 0
            End If
        End If

        ' The auto-save timer Timer2 follows JidoHozonChk on every path, including mode values
        ' outside 0 to 3.
        If JidoHozonChk = True Then
            maincad.Timer2.Enabled = True
        Else
            maincad.Timer2.Enabled = False
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' The redraw and focus come last, after the cursor is restored, so main_bord takes
        ' keyboard and mouse input once the results window is gone.
        maincad.GamenSaihyoji()
        maincad.main_bord.Focus()
    End Sub

End Class
