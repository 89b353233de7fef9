' Switches the CAD form's editing mode when one of fourteen mode radio buttons changes state. One
' handler first restores a common baseline: tool strips, coordinate and quantity labels,
' context-menu items, sub-tool buttons and their positions, tooltips and button styles. A Select
' Case on the sender's Tag then runs the block for the newly checked mode, which shows its own
' sub-tools inside GroupBox2, sets status text and picks a default sub-tool. Several blocks also
' compute figures or offer automatic setup through dialogs, before the common ending shows
' GroupBox2 again and gives focus to main_bord. State passes through form-level fields such as
' WorkSentakuSyile, Kaisu, Kaidate, SinData and CadData.
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices
Imports System.Math
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CheckedChanged fires for the button that loses its check and for the one that gains it, so
    ''' one mode switch runs this body twice. Both runs go through the shared reset below, including
    ''' DataSeiri. Only the run for the newly checked button passes the first test inside its case.
    ''' That run reaches DEG_END, which shows GroupBox2, focuses main_bord and restores the cursor;
    ''' the other run leaves through Exit Sub at the top of its case.
    ''' </summary>
    Private Sub RadioButtonグループ１_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton床剛性.CheckedChanged, RadioButtonバルコニー.CheckedChanged, RadioButton準耐力壁.CheckedChanged, RadioButton耐力壁線.CheckedChanged, RadioButton部屋線消去.CheckedChanged, RadioButton小屋裏物置.CheckedChanged, RadioButton床面積入力.CheckedChanged, RadioButton梁入力.CheckedChanged, RadioButton柱入力.CheckedChanged, RadioButton通り芯入力.CheckedChanged, RadioButton壁入力.CheckedChanged, RadioButton床入力.CheckedChanged, RadioButton壁長ライン.CheckedChanged, RadioButton面積ライン.CheckedChanged

        ' With ToolStrip概要 checked the handler does nothing. The cursor, labels, menus and mode
        ' state stay as they are, and the newly checked button gets no tool layout.
        If ToolStrip概要.Checked = True Then Exit Sub

        ' The wait cursor covers the reset and any dialogs or recalculation below. It is set back
        ' to default only at the very end, so a run that leaves early through a case's Exit Sub
        ' does not restore it itself.
        Cursor.Current = Cursors.WaitCursor

        ' Modes 13 and 14 replace this tooltip with a warning about their own lines, so it is
        ' restored on each run before the case for the new mode may change it again.
        ToolTip1.SetToolTip(RadioButton交点, "交点")
        ' GroupBox2 stays hidden while its contents are rebuilt and is shown again at DEG_END
        ' unless Saisyo1Chk is set. SiyoYomikomiChk and KabeSenyoChk are cleared on every switch
        ' that gets past the first test.
        GroupBox2.Visible = False
        SiyoYomikomiChk = False
        KabeSenyoChk = False

        ' WorkLineCount is brought level with LineCount here, and again in mode 6 after its
        ' default sub-tool is selected.
        WorkLineCount = LineCount


        ' Tool strip enabling falls into three groups. The two line modes disable all four result
        ' strips. The four modes named in the ElseIf keep only ToolStrip計算結果. Every other mode
        ' enables ToolStrip計算結果, and enables the three axis strips as well when Check枠組壁工法 is off.
        If RadioButton面積ライン.Checked Or RadioButton壁長ライン.Checked Then

            ToolStrip計算結果.Enabled = False
            ToolStripＸ方向軸組.Enabled = False
            ToolStripＹ方向軸組.Enabled = False
            ToolStrip斜め軸組.Enabled = False



        ElseIf RadioButtonバルコニー.Checked Or RadioButton準耐力壁.Checked Or _
               RadioButton床剛性.Checked Or RadioButton耐力壁線.Checked Then

            ToolStrip計算結果.Enabled = True
            ToolStripＸ方向軸組.Enabled = False
            ToolStripＹ方向軸組.Enabled = False
            ToolStrip斜め軸組.Enabled = False


        Else


            ToolStrip計算結果.Enabled = True

            ' When Check枠組壁工法 is checked, nothing here touches the three axis strips, so they keep
            ' whatever state an earlier run left them in.
            If Check枠組壁工法.Checked = False Then

                ToolStripＸ方向軸組.Enabled = True
                ToolStripＹ方向軸組.Enabled = True
                ToolStrip斜め軸組.Enabled = True
            End If
        End If


        ' Undo is disabled on every mode switch, both as the tool strip button and as the menu
        ' item. 前に戻す is disabled further down in the same reset.
        ToolStrip戻る.Enabled = False
        戻るToolStripMenuItem.Enabled = False

        ' All eight coordinate labels are shown by default. Modes 3, 7, 8, 11 and 12 hide some of
        ' them again inside their cases.
        LabelＸ座標題.Visible = True
        LabelＹ座標題.Visible = True
        LabelＸ座標D題.Visible = True
        LabelＹ座標D題.Visible = True
        LabelＸ座標.Visible = True
        LabelＹ座標.Visible = True
        LabelＸ座標D.Visible = True
        LabelＹ座標D.Visible = True


        ' The 壁量 labels are hidden for these seven modes and shown for the rest. Modes 1, 5, 9 and
        ' 11 then give the X caption another meaning and hide the Y pair. Mode 8 uses both pairs
        ' for its two ratios.
        If RadioButton面積ライン.Checked Or RadioButton壁長ライン.Checked Or RadioButton柱入力.Checked Or _
          RadioButton梁入力.Checked Or RadioButton部屋線消去.Checked Or _
           RadioButton通り芯入力.Checked Or RadioButton耐力壁線.Checked Then

            Label壁量Ｘ題.Visible = False
            Label壁量Ｙ題.Visible = False
            Label壁量Ｘ.Visible = False
            Label壁量Ｙ.Visible = False
        Else
            Label壁量Ｘ題.Visible = True
            Label壁量Ｙ題.Visible = True
            Label壁量Ｘ.Visible = True
            Label壁量Ｙ.Visible = True
        End If

        ' The seven point buttons are re-enabled on each run. No case below disables any of them,
        ' so they stay enabled in every mode.
        RadioButtonグリッド.Enabled = True
        RadioButtonフリー.Enabled = True
        RadioButton端点.Enabled = True
        RadioButton交点.Enabled = True
        RadioButton線上点.Enabled = True
        RadioButton直角点.Enabled = True
        RadioButton中点.Enabled = True

        ' When Sankozu is 100 and SankoFormChk is set, the SankozuSansyo form is closed on any
        ' mode change.
        If Sankozu = 100 And SankoFormChk = True Then
            SankozuSansyo.Close()

        End If

        ' BB5 is shared: it indexes SinData here and again in mode 12's scan of column 8.
        Dim BB5 As Integer

        ' The button is considered only when Kaidate is below 2, at least one SinData row exists
        ' and the button is hidden. The first row whose column 7 equals 2 decides: for the six
        ' listed modes it stays hidden, otherwise it is shown unless Check枠組壁工法 is on. Rows after
        ' that first match are not examined, and with no match the button stays hidden. This block
        ' never hides a visible button; modes 9 to 14 hide it inside their cases.
        If Kaidate < 2 And SinCount > 0 And Button接合金物一覧.Visible = False Then
            For BB5 = 1 To SinCount
                If SinData(BB5, 7) = 2 Then
                    If RadioButton耐力壁線.Checked Or RadioButton準耐力壁.Checked Or RadioButtonバルコニー.Checked _
                        Or RadioButton床剛性.Checked Or RadioButton面積ライン.Checked Or RadioButton壁長ライン.Checked Then

                        Button接合金物一覧.Visible = False

                    Else

                        If Check枠組壁工法.Checked = False Then

                            Button接合金物一覧.Visible = True
                        End If
                    End If

                    Exit For
                End If
            Next
        End If
        ' The delta labels get back their coordinate captions and zero values because mode 8
        ' reuses LabelＹ座標D題 and LabelＹ座標D for its wall ratio result, in blue or red text. The
        ' black forecolor undoes that colouring.
        LabelＸ座標D題.Text = "△Ｘ="
        LabelＹ座標D題.Text = "△Ｙ="
        LabelＸ座標D.Text = "0"

        LabelＹ座標D.Text = "0"
        LabelＹ座標D.ForeColor = Color.Black

        '属性変更からの転写
        If (WorkStyle = 4 Or WorkStyle = 5) And ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック" Then

            ' The copy runs only when WorkStyle is 4 or 5 and the status bar shows exactly that
            ' base-point prompt; any other text skips it. Afterwards the attribute move panel is
            ' hidden.
            ToriyameIdoCopy()

            Panel属性移動.Visible = False
        End If

        ' Panel計測 is hidden on every switch, and no case here shows it again.
        Panel計測.Visible = False

        ' For the three PTypeChk values listed, the upper-floor copy item and the two
        ' auxiliary-line menu items are disabled; for any other value they are enabled. Modes 1
        ' and 2 repeat the same test before deciding the copy item by floor.
        If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
            全床壁柱上階複写ToolStripMenuItem.Enabled = False
            補助線延長ToolStripMenuItem.Enabled = False
            補助線連結ToolStripMenuItem.Enabled = False
        Else
            全床壁柱上階複写ToolStripMenuItem.Enabled = True
            補助線延長ToolStripMenuItem.Enabled = True
            補助線連結ToolStripMenuItem.Enabled = True
        End If


        ' Every mode-specific context menu entry and separator is hidden here. Each case then
        ' makes visible only the entries for its own mode, so a new mode-specific entry has to be
        ' hidden in this list too.
        ToolStripSeparator14.Visible = False
        全床壁柱上階複写ToolStripMenuItem.Visible = False
        ToolStripSeparator15.Visible = False
        四角床全削除ToolStripMenuItem.Visible = False
        三角床全削除ToolStripMenuItem.Visible = False
        多角床全削除ToolStripMenuItem.Visible = False
        床削除ToolStripMenuItem.Visible = False
        小屋裏物置全削除ToolStripMenuItem.Visible = False
        単柱全削除ToolStripMenuItem.Visible = False
        通し柱全削除ToolStripMenuItem.Visible = False
        出隅柱全削除ToolStripMenuItem.Visible = False
        入力接合金物削除ToolStripMenuItem.Visible = False
        梁全削除ToolStripMenuItem.Visible = False
        耐力壁全削除ToolStripMenuItem.Visible = False
        斜め壁削除ToolStripMenuItem.Visible = False
        通り芯編集ToolStripMenuItem.Visible = False

        部屋線消去全削除ToolStripMenuItem.Visible = False
        バルコニーその他床全削除ToolStripMenuItem.Visible = False
        準耐力壁全削除ToolStripMenuItem.Visible = False
        腰垂壁削除ToolStripMenuItem.Visible = False
        床剛性全削除ToolStripMenuItem.Visible = False
        火打全削除ToolStripMenuItem.Visible = False
        火打一括変換ToolStripMenuItem.Visible = False
        床区画削除ToolStripMenuItem.Visible = False
        耐力壁線設定ToolStripMenuItem.Visible = False
        床区画一括作成ToolStripMenuItem.Visible = False

        原点移動ToolStripMenuItem.Enabled = True
        データ２点移動ToolStripMenuItem.Enabled = True
        前に戻すToolStripMenuItem.Enabled = False
        ' The auxiliary-line items and the wall display toggles start hidden or disabled. 仕様番号表示
        ' is also unchecked, so its check does not carry over into the next mode. Mode 2
        ' re-enables the wall display items.
        ToolStripSeparator13.Visible = False
        補助線全削除ToolStripMenuItem.Visible = False
        補助線延長ToolStripMenuItem.Visible = False
        補助線連結ToolStripMenuItem.Visible = False
        面積ライン削除ToolStripMenuItem.Visible = False
        壁長ライン削除ToolStripMenuItem.Visible = False

        筋かい方向表示ToolStripMenuItem.Enabled = False
        仕様番号表示ToolStripMenuItem.Enabled = False
        仕様番号表示ToolStripMenuItem.Checked = False
        耐力壁仕様一覧ToolStripMenuItem.Enabled = False
        室名リストの修正ToolStripMenuItem.Visible = False
        Ｌ１１階中柱２階出隅柱ToolStripMenuItem.Visible = False
        土塗壁倍率を１０以上ToolStripMenuItem.Visible = False
        壁倍率05を土塗壁ToolStripMenuItem.Visible = False
        ToolStripSeparator31.Visible = False
        床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Visible = False
        床入力時塗床表示ToolStripMenuItem.Visible = False
        ToolStripSeparator27.Visible = False
        標準壁表示ToolStripMenuItem.Visible = False
        斜め壁表示ToolStripMenuItem.Visible = False
        ToolStripSeparator28.Visible = False
        筋かい方向表示ToolStripMenuItem.Visible = False
        仕様番号表示ToolStripMenuItem.Visible = False
        耐力壁仕様一覧ToolStripMenuItem.Visible = False
        制震金具箇所数ToolStripMenuItem.Visible = False
        サブパネルToolStripMenuItem.Visible = False
        ToolStripSeparator46.Visible = False
        耐力壁配置確認ToolStripMenuItem.Visible = False
        直下壁柱ToolStripMenuItem.Visible = False
        ToolStripSeparator29.Visible = False
        金物平面表示ToolStripMenuItem.Visible = False
        金物Ｎ値平面表示ToolStripMenuItem.Visible = False
        金物い平面表示無ToolStripMenuItem.Visible = False
        金物数量一覧ToolStripMenuItem.Visible = False
        ' The floor stiffness list items are both hidden and disabled here. Mode 11 shows and
        ' enables three of them. Mode 12 enables two and shows two, and leaves 床剛性一覧表 disabled.
        ToolStripSeparator32.Visible = False
        床剛性一覧表ToolStripMenuItem.Visible = False
        床剛性範囲下地塗ToolStripMenuItem.Visible = False
        床区画床剛性表示ToolStripMenuItem.Visible = False
        床剛性認識番号表示ToolStripMenuItem.Visible = False

        床区画床剛性表示ToolStripMenuItem.Enabled = False
        床剛性認識番号表示ToolStripMenuItem.Enabled = False
        床剛性範囲下地塗ToolStripMenuItem.Enabled = False
        床剛性一覧表ToolStripMenuItem.Enabled = False

        ' Modes 6 and 7 retitle these two buttons, so their default tooltips are restored before
        ' the case runs.
        ToolTip1.SetToolTip(RadioButton補助線, "補助線")
        ToolTip1.SetToolTip(RadioButton選択, "選択")

        ToolStrip1.Enabled = True

        ' These positions are the default layout. Modes 11, 13 and 14 move 平行複写 or 単線削除, and mode
        ' 12 moves エリア削除, so each run puts them back first. The assignments for 平行複写 and エリア削除
        ' appear again after the buttons are hidden.
        RadioButtonエリア削除.Top = 33
        RadioButton平行複写.Left = 4

        RadioButton平行複写.Top = 79
        RadioButton単線削除.Left = 4
        RadioButton単線削除.Top = 33


        ' Both selection buttons are re-enabled because mode 14 disables them unless Check布基礎概算 is
        ' checked and Kaisu is 1.
        RadioButton選択.Enabled = True
        RadioButton選択2.Enabled = True

        ' KekkaFormChk goes to 0 on every switch, and only modes 11 and 12 set it back to 1.
        ' DataSeiri runs here, before any mode-specific work, and GamenSaihyojiChk is set right
        ' after it.
        KekkaFormChk = 0
        DataSeiri()
        GamenSaihyojiChk = True

        ' All fourteen mode buttons go back to the Standard style. The case for the checked mode
        ' then sets its own button to Popup, so after a completed run exactly one mode button is
        ' drawn in the Popup style.
        RadioButton床入力.FlatStyle = Windows.Forms.FlatStyle.Standard
        RadioButton壁入力.FlatStyle = Windows.Forms.FlatStyle.Standard
        RadioButton柱入力.FlatStyle = Windows.Forms.FlatStyle.Standard
        RadioButton梁入力.FlatStyle = Windows.Forms.FlatStyle.Standard
        RadioButton小屋裏物置.FlatStyle = Windows.Forms.FlatStyle.Standard
        RadioButton部屋線消去.FlatStyle = Windows.Forms.FlatStyle.Standard
        RadioButton通り芯入力.FlatStyle = Windows.Forms.FlatStyle.Standard
        RadioButton床面積入力.FlatStyle = Windows.Forms.FlatStyle.Standard
        RadioButtonバルコニー.FlatStyle = Windows.Forms.FlatStyle.Standard
        RadioButton準耐力壁.FlatStyle = Windows.Forms.FlatStyle.Standard
        RadioButton床剛性.FlatStyle = Windows.Forms.FlatStyle.Standard
        RadioButton耐力壁線.FlatStyle = Windows.Forms.FlatStyle.Standard
        RadioButton面積ライン.FlatStyle = Windows.Forms.FlatStyle.Standard
        RadioButton壁長ライン.FlatStyle = Windows.Forms.FlatStyle.Standard


        ' The sub-tool buttons listed here all start hidden, and each case shows its own set.
        ' Cases place them on a grid with rows 23 pixels apart (Top 10, 33, 56, 79 and so on),
        ' using Left 4 for the first column and 27 for the second.
        RadioButton選択.Visible = False
        RadioButton補助線.Visible = False

        RadioButton単線削除.Visible = False
        RadioButtonエリア削除.Visible = False

        RadioButton移動.Visible = False
        RadioButton複写.Visible = False
        RadioButton平行複写.Visible = False
        RadioButton耐壁線.Visible = False

        RadioButton三角床.Visible = False
        RadioButton四角床.Visible = False
        RadioButton壁05.Visible = False
        RadioButton壁10.Visible = False
        RadioButton壁15.Visible = False
        RadioButton壁20.Visible = False
        RadioButton壁25.Visible = False
        RadioButton壁30.Visible = False
        RadioButton壁35.Visible = False
        RadioButton壁40.Visible = False
        RadioButton壁45.Visible = False
        RadioButton壁50.Visible = False
        RadioButton単柱.Visible = False
        RadioButton梁配置.Visible = False
        RadioButtonＸ方向.Visible = False
        RadioButtonＹ方向.Visible = False
        RadioButton通し柱.Visible = False

        RadioButton出隅柱.Visible = False

        RadioButton多角入力.Visible = False

        RadioButton火打.Visible = False
        RadioButton準壁1.Visible = False
        RadioButton準壁2.Visible = False
        RadioButton準壁3.Visible = False
        RadioButton準壁4.Visible = False
        RadioButton準壁5.Visible = False
        RadioButton準壁6.Visible = False


        ' The twenty 特殊 buttons are shown again only by mode 2, and only when some KabeYoso row
        ' has a positive value in column 6.
        RadioButton特殊壁.Visible = False
        RadioButton数値入力.Visible = False
        RadioButton入接金物.Visible = False
        RadioButton制震金具.Visible = False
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
        RadioButton三角編集.Visible = False
        RadioButton計測.Visible = False
        RadioButton選択2.Visible = False

        ' The four area line buttons are shown only by mode 13, and the two wall length line
        ' buttons only by mode 14.
        RadioButton床面積ライン.Visible = False
        RadioButton屋根ライン.Visible = False
        RadioButtonバルライン.Visible = False
        RadioButton小屋裏ライン.Visible = False
        RadioButton外壁ライン.Visible = False
        RadioButton内壁ライン.Visible = False
        RadioButton境界線.Visible = False
        ' Button通り芯一括 is shown only by mode 7. Button床区画表示 is shown by modes 11 and 12, and
        ' Button水平構面床倍率一覧 only by mode 11.
        Button通り芯一括.Visible = False

        Button床区画表示.Visible = False
        Button水平構面床倍率一覧.Visible = False


        RadioButton平行複写.Left = 4
        RadioButton平行複写.Top = 79

        RadioButtonエリア削除.Top = 33

        ' ClearSelected drops any earlier room-name choice, so the list comes back unselected when
        ' mode 1 shows it again.
        List室名一覧.Visible = False
        List室名一覧.ClearSelected()

        ' DoEvents lets pending window messages, including repaints of the controls just hidden,
        ' run before the panels below change. Other event handlers may also run during this call.
        Application.DoEvents()
        ' Panel上下階枠 starts disabled. Mode 1 enables it when バックデータ表示 is checked, and mode 2
        ' enables it when Kaidate is above 0.
        Panel上下階枠.Enabled = False
        Group原点.Visible = False
        Panel筋かい表.Visible = False

        サブパネルToolStripMenuItem.Enabled = False
        直下壁柱ToolStripMenuItem.Checked = False
        直下壁柱ToolStripMenuItem.Enabled = False
        ' Wall display state returns to the standard view: KabeSiyoHyoji is 0, 標準壁表示 is checked
        ' and 斜め壁表示 unchecked. Both items stay disabled until mode 2 enables them.
        KabeSiyoHyoji = 0
        標準壁表示ToolStripMenuItem.Checked = True
        斜め壁表示ToolStripMenuItem.Checked = False

        標準壁表示ToolStripMenuItem.Enabled = False
        斜め壁表示ToolStripMenuItem.Enabled = False
        土塗壁倍率を１０以上ToolStripMenuItem.Enabled = False
        ' HyojiNasiChk is True only while 当階 is being checked, so a handler raised by that
        ' assignment can tell where it came from. The flag is cleared straight after.
        HyojiNasiChk = True
        RadioButton当階.Checked = True
        HyojiNasiChk = False

        ' Group小屋太陽Ｐ is hidden on each run. Modes 5 and 14 place it 5 pixels below GroupBox2 and
        ' give its three radio buttons different captions.
        Group小屋太陽Ｐ.Visible = False

        ToolTip1.SetToolTip(RadioButton移動, "移動")
        ToolTip1.SetToolTip(RadioButton複写, "複写")

        ' sender.Tag is read late-bound and compared with 1 to 14. The first statement of each
        ' case checks one specific button, which ties each Tag value to one mode button. A Tag
        ' outside that range runs no case and goes straight to DEG_END.
        Select Case sender.tag
            Case Is = 1
                ' WorkSentakuSyile is the mode code shared with the rest of the form. Across the
                ' fourteen cases it takes each value from 0 to 13 exactly once, in an order that
                ' differs from the Tag order.
                If RadioButton床入力.Checked = False Then Exit Sub

                WorkSentakuSyile = 0
                ToolStripStatusLabel2.Text = "床入力"
                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True
                RadioButton単線削除.Visible = True
                RadioButton移動.Visible = True
                RadioButton複写.Visible = True
                RadioButton平行複写.Visible = True
                RadioButton三角床.Visible = True
                RadioButton四角床.Visible = True
                RadioButton数値入力.Visible = True
                RadioButton三角編集.Visible = True
                RadioButton計測.Visible = True
                RadioButton境界線.Visible = True

                RadioButton多角入力.Visible = True

                ' For the three PTypeChk values seen in the reset, 多角入力 and its delete-all item
                ' are disabled in this mode. Mode 11 enables 多角入力 regardless of PTypeChk.
                If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
                    RadioButton多角入力.Enabled = False
                    多角床全削除ToolStripMenuItem.Enabled = False
                Else
                    RadioButton多角入力.Enabled = True
                    多角床全削除ToolStripMenuItem.Enabled = True
                End If

                RadioButton多角入力.Top = 125
                RadioButton四角床.Top = 148
                RadioButton三角床.Top = 148
                RadioButton数値入力.Top = 102
                RadioButton三角編集.Top = 33
                RadioButton三角編集.Left = 27
                RadioButton計測.Top = 79
                RadioButton計測.Left = 27

                RadioButton境界線.Top = 102
                RadioButton境界線.Left = 4

                GroupBox2.Width = 55
                GroupBox2.Height = 176

                ToolTip1.SetToolTip(RadioButton三角編集, "三角多角床・補助線編集" + vbCr + "右クリック：三角多角床選択")
                ToolTip1.SetToolTip(RadioButton単線削除, "床・補助線削除")
                ToolTip1.SetToolTip(RadioButton数値入力, "床数値入力")
                ToolTip1.SetToolTip(RadioButton四角床, "四角床")
                ToolTip1.SetToolTip(RadioButton多角入力, "多角床")

                ' The list sits 2 pixels below GroupBox2, so it has to be positioned after
                ' GroupBox2.Height is set.
                List室名一覧.Top = GroupBox2.Top + GroupBox2.Height + 2

                RadioButton床入力.FlatStyle = Windows.Forms.FlatStyle.Popup

                ' Checking an unchecked button raises its CheckedChanged event, but assigning True
                ' to a button that is already checked raises none. So when 四角床 is already the
                ' sub-tool, the screen is redrawn here directly; otherwise the assignment raises
                ' that button's event instead. Most other modes use the same pattern for their
                ' default sub-tool.
                If RadioButton四角床.Checked = True Then

                    GamenSaihyoji()

                    ' The room-name list is offered only when 室名一覧.DAT exists in KihonFolder,
                    ' Saisyo1Chk is off and WorkSentakuSyile is 0. Dir returns no name when
                    ' nothing matches. This check happens only on the already-checked path, not
                    ' when 四角床 is checked in the Else branch.
                    Dim DIRfile, FileCAD As String
                    FileCAD = KihonFolder & "\室名一覧.DAT"
                    DIRfile = Dir(FileCAD, FileAttribute.Normal)

                    If Saisyo1Chk = False And DIRfile <> "" Then

                        If WorkSentakuSyile = 0 Then

                            List室名一覧.Visible = True

                        Else

                            List室名一覧.Visible = False

                        End If

                    End If

                Else
                    RadioButton四角床.Checked = True
                End If

                ToolStripStatusLabel3.Text = "四角床"

                ToolStripSeparator14.Visible = True
                全床壁柱上階複写ToolStripMenuItem.Visible = True

                ' With one of the three PTypeChk values the copy item keeps the disabled state
                ' from the reset. Otherwise it is enabled at Kaidate 1 with Kaisu 1, or at Kaidate
                ' 2 with Kaisu 1 or 2. For example, Kaidate 2 with Kaisu 3 disables it.
                If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
                ElseIf (Kaidate = 1 And Kaisu = 1) Or (Kaidate = 2 And (Kaisu = 1 Or Kaisu = 2)) Then
                    全床壁柱上階複写ToolStripMenuItem.Enabled = True
                Else
                    全床壁柱上階複写ToolStripMenuItem.Enabled = False
                End If

                ToolStripSeparator15.Visible = True

                四角床全削除ToolStripMenuItem.Visible = True
                三角床全削除ToolStripMenuItem.Visible = True
                多角床全削除ToolStripMenuItem.Visible = True
                室名リストの修正ToolStripMenuItem.Visible = True
                ToolStripSeparator31.Visible = True
                床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Visible = True
                床入力時塗床表示ToolStripMenuItem.Visible = True

                ToolStripSeparator13.Visible = True
                補助線全削除ToolStripMenuItem.Visible = True
                補助線延長ToolStripMenuItem.Visible = True
                補助線連結ToolStripMenuItem.Visible = True

                ' The X quantity caption is reused for floor area and the Y pair is hidden; modes
                ' 5 and 9 do the same.
                Label壁量Ｘ題.Text = "床面積＝"
                Label壁量Ｙ題.Visible = False
                Label壁量Ｙ.Visible = False

                Application.DoEvents()

                If バックデータ表示ToolStripMenuItem.Checked = True Then

                    Panel上下階枠.Enabled = True
                End If

                ' RadioButton補助線 follows the 補助線表示 menu check: it is disabled when the menu item
                ' is unchecked and enabled when it is checked. Modes 2, 3, 4, 5, 9, 11 and 13
                ' repeat this test, while modes 6 and 7 enable the button unconditionally.
                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False
                Else
                    RadioButton補助線.Enabled = True
                End If
                RadioButton三角編集.Enabled = True

            Case Is = 2
                If RadioButton壁入力.Checked = False Then Exit Sub
                WorkSentakuSyile = 1
                ToolStripStatusLabel2.Text = "壁入力"

                RadioButton数値入力.Top = 102
                ' The ten 壁 buttons are laid out two per row, at Tops 125 through 217. 特殊壁 sits at
                ' 240 and 制震金具 at 263.
                RadioButton壁05.Top = 125
                RadioButton壁10.Top = 125

                RadioButton壁15.Top = 148
                RadioButton壁20.Top = 148
                RadioButton壁25.Top = 171
                RadioButton壁30.Top = 171

                RadioButton壁35.Top = 194
                RadioButton壁40.Top = 194
                RadioButton壁45.Top = 217
                RadioButton壁50.Top = 217

                RadioButton特殊壁.Top = 240

                RadioButton制震金具.Top = 263
                RadioButton制震金具.Left = 4


                RadioButton三角編集.Top = 79
                RadioButton三角編集.Left = 27
                RadioButton計測.Top = 240
                RadioButton計測.Left = 27
                RadioButton選択2.Top = 102
                RadioButton選択2.Left = 4


                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True

                RadioButton単線削除.Visible = True

                RadioButtonエリア削除.Visible = True

                RadioButton移動.Visible = True
                RadioButton複写.Visible = True
                RadioButton平行複写.Visible = True
                RadioButton数値入力.Visible = True

                RadioButton計測.Visible = True
                RadioButton選択2.Visible = True

                RadioButton三角編集.Visible = True

                RadioButton壁05.Visible = True
                RadioButton壁10.Visible = True
                RadioButton壁15.Visible = True
                RadioButton壁20.Visible = True
                RadioButton壁25.Visible = True
                RadioButton壁30.Visible = True
                RadioButton壁35.Visible = True
                RadioButton壁40.Visible = True
                RadioButton壁45.Visible = True
                RadioButton壁50.Visible = True

                RadioButton特殊壁.Visible = True

                Application.DoEvents()
                If Kaidate > 0 Then
                    Panel上下階枠.Enabled = True
                End If

                GroupBox2.Width = 55
                ' With DanperUMUchk set, GroupBox2 grows by one 23-pixel row, from 268 to 291, and
                ' 制震金具 is shown. Otherwise that button stays hidden from the reset.
                If DanperUMUchk = True Then
                    GroupBox2.Height = 291
                    RadioButton制震金具.Visible = True
                Else
                    GroupBox2.Height = 268
                End If


                RadioButton壁入力.FlatStyle = Windows.Forms.FlatStyle.Popup

                ToolStripSeparator14.Visible = True

                全床壁柱上階複写ToolStripMenuItem.Visible = True

                If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
                ElseIf (Kaidate = 1 And Kaisu = 1) Or (Kaidate = 2 And (Kaisu = 1 Or Kaisu = 2)) Then
                    全床壁柱上階複写ToolStripMenuItem.Enabled = True
                Else
                    全床壁柱上階複写ToolStripMenuItem.Enabled = False
                End If

                ToolStripSeparator15.Visible = True


                耐力壁全削除ToolStripMenuItem.Visible = True
                斜め壁削除ToolStripMenuItem.Visible = True
                Ｌ１１階中柱２階出隅柱ToolStripMenuItem.Visible = True
                土塗壁倍率を１０以上ToolStripMenuItem.Visible = True
                壁倍率05を土塗壁ToolStripMenuItem.Visible = True
                土塗壁倍率を１０以上ToolStripMenuItem.Enabled = True
                ToolStripSeparator27.Visible = True
                標準壁表示ToolStripMenuItem.Visible = True
                斜め壁表示ToolStripMenuItem.Visible = True
                ToolStripSeparator28.Visible = True
                筋かい方向表示ToolStripMenuItem.Visible = True
                仕様番号表示ToolStripMenuItem.Visible = True
                耐力壁仕様一覧ToolStripMenuItem.Visible = True
                制震金具箇所数ToolStripMenuItem.Visible = True
                サブパネルToolStripMenuItem.Visible = True
                ToolStripSeparator46.Visible = True
                耐力壁配置確認ToolStripMenuItem.Visible = True
                直下壁柱ToolStripMenuItem.Visible = True
                ToolStripSeparator29.Visible = True
                金物平面表示ToolStripMenuItem.Visible = True
                金物Ｎ値平面表示ToolStripMenuItem.Visible = True
                金物い平面表示無ToolStripMenuItem.Visible = True
                金物数量一覧ToolStripMenuItem.Visible = True

                ToolStripSeparator13.Visible = True
                補助線全削除ToolStripMenuItem.Visible = True
                補助線延長ToolStripMenuItem.Visible = True
                補助線連結ToolStripMenuItem.Visible = True

                If Check枠組壁工法.Checked = False Then
                    仕様番号表示ToolStripMenuItem.Enabled = True
                End If

                耐力壁仕様一覧ToolStripMenuItem.Enabled = True
                筋かい方向表示ToolStripMenuItem.Enabled = True

                ' 直下壁柱 is enabled only when Kaisu is 2 or 3. On other floors it stays disabled and
                ' unchecked from the reset.
                If Kaisu = 2 Or Kaisu = 3 Then
                    直下壁柱ToolStripMenuItem.Enabled = True
                End If


                ToolTip1.SetToolTip(RadioButton三角編集, "耐力壁・補助線編集")
                ToolTip1.SetToolTip(RadioButton単線削除, "単線削除")
                ToolTip1.SetToolTip(RadioButtonエリア削除, "エリア削除")
                ToolTip1.SetToolTip(RadioButton数値入力, "壁数値入力")
                ToolTip1.SetToolTip(RadioButton選択2, "耐力壁複数選択編集")
                Label壁量Ｘ題.Text = "壁量X："
                Label壁量Ｙ題.Text = "壁量Y："

                Application.DoEvents()


                ' AI21 becomes 1 if any of KabeYoso rows 0 to 19 has a positive Val in column 6.
                ' Val of text that does not begin with a number gives 0. Example: if only row 4
                ' holds "2.5", AI21 is 1, GroupBox2 widens to 100 and all twenty 特殊 buttons are
                ' shown. If every row is zero, the width stays 55 and they stay hidden.
                Dim AI21 As Object
                Dim AA21 As Integer
                AI21 = 0
                For AA21 = 0 To 19
                    If Val(KabeYoso(AA21, 6)) > 0 Then
                        AI21 = 1
                    End If
                Next

                Application.DoEvents()
                If AI21 = 0 Then
                    GroupBox2.Width = 55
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

                Else
                    GroupBox2.Width = 100
                    RadioButton特殊A.Visible = True
                    RadioButton特殊B.Visible = True
                    RadioButton特殊C.Visible = True
                    RadioButton特殊D.Visible = True
                    RadioButton特殊E.Visible = True
                    RadioButton特殊F.Visible = True
                    RadioButton特殊G.Visible = True
                    RadioButton特殊H.Visible = True
                    RadioButton特殊I.Visible = True
                    RadioButton特殊J.Visible = True
                    RadioButton特殊K.Visible = True
                    RadioButton特殊L.Visible = True
                    RadioButton特殊M.Visible = True
                    RadioButton特殊N.Visible = True
                    RadioButton特殊O.Visible = True
                    RadioButton特殊P.Visible = True
                    RadioButton特殊Q.Visible = True
                    RadioButton特殊R.Visible = True
                    RadioButton特殊S.Visible = True
                    RadioButton特殊T.Visible = True
                End If


                ' KabeSiyo2 runs after the visibility of the 特殊 buttons is settled and before the
                ' saved wall number is restored.
                KabeSiyo2()


                Application.DoEvents()

                ' KabeNyoryokuNO values 8 to 17 map in order onto the ten buttons 壁05 to 壁50, one
                ' button per step: 8 gives 壁05, 12 gives 壁25 and 17 gives 壁50. Any other value
                ' leaves the current selection untouched.
                If KabeNyoryokuNO = 8 Then
                    RadioButton壁05.Checked = True
                End If
                If KabeNyoryokuNO = 9 Then
                    RadioButton壁10.Checked = True
                End If
                If KabeNyoryokuNO = 10 Then
                    RadioButton壁15.Checked = True
                End If
                If KabeNyoryokuNO = 11 Then
                    RadioButton壁20.Checked = True
                End If
                If KabeNyoryokuNO = 12 Then
                    RadioButton壁25.Checked = True
                End If
                If KabeNyoryokuNO = 13 Then
                    RadioButton壁30.Checked = True
                End If
                If KabeNyoryokuNO = 14 Then
                    RadioButton壁35.Checked = True
                End If
                If KabeNyoryokuNO = 15 Then
                    RadioButton壁40.Checked = True
                End If
                If KabeNyoryokuNO = 16 Then
                    RadioButton壁45.Checked = True
                End If
                If KabeNyoryokuNO = 17 Then
                    RadioButton壁50.Checked = True
                End If

                ' With Check枠組壁工法 off, サブパネル is enabled, and Panel筋かい表 reappears if that item was
                ' left checked. With it on, both keep the state the reset gave them.
                If Check枠組壁工法.Checked = False Then
                    サブパネルToolStripMenuItem.Enabled = True
                    If サブパネルToolStripMenuItem.Checked = True Then
                        Panel筋かい表.Visible = True
                    End If
                End If

                標準壁表示ToolStripMenuItem.Enabled = True
                斜め壁表示ToolStripMenuItem.Enabled = True
                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False
                Else
                    RadioButton補助線.Enabled = True
                End If
                RadioButton三角編集.Enabled = True


            Case Is = 3
                If RadioButton柱入力.Checked = False Then Exit Sub
                WorkSentakuSyile = 3
                ToolStripStatusLabel2.Text = "柱入力"
                RadioButton単柱.Top = 33
                RadioButtonエリア削除.Top = 33
                RadioButton通し柱.Top = 56
                RadioButton出隅柱.Top = 56
                RadioButton入接金物.Top = 79
                RadioButton三角編集.Top = 79
                RadioButton三角編集.Left = 27

                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True
                RadioButton単柱.Visible = True


                RadioButtonエリア削除.Visible = True
                RadioButton三角編集.Visible = True

                ' 通し柱 is offered only when Kaidate is above 0.
                If Kaidate > 0 Then
                    RadioButton通し柱.Visible = True
                End If


                RadioButton出隅柱.Visible = True
                RadioButton入接金物.Visible = True

                ToolTip1.SetToolTip(RadioButton三角編集, "補助線編集")
                ToolTip1.SetToolTip(RadioButtonエリア削除, "エリア削除")

                GroupBox2.Width = 55
                GroupBox2.Height = 107

                RadioButton柱入力.FlatStyle = Windows.Forms.FlatStyle.Popup

                If RadioButton単柱.Checked = True Then
                    GamenSaihyoji()
                Else
                    RadioButton単柱.Checked = True
                End If

                単柱全削除ToolStripMenuItem.Visible = True
                通し柱全削除ToolStripMenuItem.Visible = True
                出隅柱全削除ToolStripMenuItem.Visible = True
                入力接合金物削除ToolStripMenuItem.Visible = True
                ToolStripSeparator13.Visible = True
                補助線全削除ToolStripMenuItem.Visible = True
                補助線延長ToolStripMenuItem.Visible = True
                補助線連結ToolStripMenuItem.Visible = True

                ' Mode 3 hides the delta and quantity labels that the reset had shown, leaving
                ' only the absolute X and Y coordinates.
                LabelＸ座標D題.Visible = False
                LabelＹ座標D題.Visible = False
                Label壁量Ｘ題.Visible = False
                Label壁量Ｙ題.Visible = False
                LabelＸ座標D.Visible = False
                LabelＹ座標D.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ.Visible = False
                ' In modes 3, 4 and 5, 三角編集 follows the same menu check as 補助線. Modes 1, 2, 9, 10,
                ' 11 and 13 enable 三角編集 unconditionally instead.
                If 補助線表示ToolStripMenuItem.Checked = False Then

                    RadioButton補助線.Enabled = False
                    RadioButton三角編集.Enabled = False
                Else
                    RadioButton補助線.Enabled = True
                    RadioButton三角編集.Enabled = True

                End If

            Case Is = 4
                If RadioButton梁入力.Checked = False Then Exit Sub
                WorkSentakuSyile = 4
                ToolStripStatusLabel2.Text = "梁入力"
                RadioButton梁配置.Top = 56
                RadioButton三角編集.Top = 33
                RadioButton三角編集.Left = 27
                RadioButton選択.Visible = True

                RadioButton補助線.Visible = True

                RadioButton単線削除.Visible = True
                RadioButton梁配置.Visible = True
                RadioButton三角編集.Visible = True

                ToolTip1.SetToolTip(RadioButton三角編集, "補助線編集")
                ToolTip1.SetToolTip(RadioButton単線削除, "梁削除")
                GroupBox2.Width = 55
                GroupBox2.Height = 84

                RadioButton梁入力.FlatStyle = Windows.Forms.FlatStyle.Popup

                If RadioButton梁配置.Checked = True Then
                    GamenSaihyoji()
                Else
                    RadioButton梁配置.Checked = True
                End If

                ' Mode 4 also resets the display choice to 一般表示 and unchecks both back-data
                ' entries. Modes 6, 7, 11 and 12 do the same.
                ToolStripSeparator14.Visible = True
                梁全削除ToolStripMenuItem.Visible = True
                一般表示ToolStripMenuItem.Checked = True
                一般バックデータ表示ToolStripMenuItem.Checked = False
                バックデータ表示ToolStripMenuItem.Checked = False
                ToolStripSeparator13.Visible = True
                補助線全削除ToolStripMenuItem.Visible = True
                補助線延長ToolStripMenuItem.Visible = True
                補助線連結ToolStripMenuItem.Visible = True
                Label壁量Ｘ題.Visible = False
                Label壁量Ｙ題.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ.Visible = False
                If 補助線表示ToolStripMenuItem.Checked = False Then

                    RadioButton補助線.Enabled = False
                    RadioButton三角編集.Enabled = False
                Else
                    RadioButton補助線.Enabled = True
                    RadioButton三角編集.Enabled = True
                End If


            Case Is = 5
                If RadioButton小屋裏物置.Checked = False Then Exit Sub
                WorkSentakuSyile = 6
                ToolStripStatusLabel2.Text = "小屋裏・太陽P"
                RadioButton数値入力.Top = 79
                RadioButton三角編集.Top = 33
                RadioButton三角編集.Left = 27

                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True


                RadioButton単線削除.Visible = True
                RadioButton移動.Visible = True
                RadioButton複写.Visible = True
                RadioButton平行複写.Visible = True

                RadioButton四角床.Visible = True
                RadioButton数値入力.Visible = True
                RadioButton三角編集.Visible = True
                RadioButton四角床.Top = 102
                ToolTip1.SetToolTip(RadioButton三角編集, "補助線編集")
                ToolTip1.SetToolTip(RadioButton単線削除, "小屋裏・太陽Ｐ" + vbCr + "補助線削除")
                ToolTip1.SetToolTip(RadioButton数値入力, "小屋裏・太陽Ｐ" + vbCr + "数値入力")
                ToolTip1.SetToolTip(RadioButton四角床, "四角物置")

                GroupBox2.Width = 55
                GroupBox2.Height = 130

                RadioButton小屋裏物置.FlatStyle = Windows.Forms.FlatStyle.Popup

                If RadioButton四角床.Checked = True Then
                    GamenSaihyoji()
                Else
                    RadioButton四角床.Checked = True
                End If

                ToolStripStatusLabel3.Text = "四角物置"

                ToolStripSeparator14.Visible = True
                小屋裏物置全削除ToolStripMenuItem.Visible = True
                ToolStripSeparator31.Visible = True
                床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Visible = True
                床入力時塗床表示ToolStripMenuItem.Visible = True
                ToolStripSeparator13.Visible = True
                補助線全削除ToolStripMenuItem.Visible = True
                補助線延長ToolStripMenuItem.Visible = True
                補助線連結ToolStripMenuItem.Visible = True
                Label壁量Ｘ題.Text = "床面積＝"
                Label壁量Ｙ題.Visible = False
                Label壁量Ｙ.Visible = False
                ' A zero in either TaiyoPanelRitu1 or TaiyoPanelRitu2 only produces an information
                ' box; the mode is still entered.
                If TaiyoPanelRitu1 = 0 Or TaiyoPanelRitu2 = 0 Then
                    System.Windows.Forms.MessageBox.Show("太陽光パネル面積増加採用％が、「０」です。" + vbCr + vbCr +
                                                         "「太陽光Ｐ・制震金具」で、設定可能です。",
                                                      "情報",
                                                     MessageBoxButtons.OK, MessageBoxIcon.Information,
                                                    MessageBoxDefaultButton.Button1)

                End If

                ' Group小屋太陽Ｐ serves two modes. Here its buttons read 両方, 小屋 and 太陽, with 両方
                ' checked and 太陽 enabled. Mode 14 relabels the same buttons and may disable
                ' Radio太陽Ｐ, so both the captions and the enabled state have to be set here.
                Radio両方.Checked = True
                Radio太陽Ｐ.Enabled = True

                Radio両方.Text = "両方"
                Radio小屋裏.Text = "小屋"
                Radio太陽Ｐ.Text = "太陽"

                ' The position depends on GroupBox2's final height, so it has to come after the
                ' size assignments above.
                Group小屋太陽Ｐ.Left = GroupBox2.Left
                Group小屋太陽Ｐ.Top = GroupBox2.Top + GroupBox2.Height + 5

                Group小屋太陽Ｐ.Visible = True
                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False
                    RadioButton三角編集.Enabled = False
                Else
                    RadioButton補助線.Enabled = True
                    RadioButton三角編集.Enabled = True
                End If


            Case Is = 6
                If RadioButton部屋線消去.Checked = False Then Exit Sub
                WorkSentakuSyile = 7
                ' Mode 6 writes its own prompt to ToolStripStatusLabel1 and retitles 補助線 and
                ' エリア削除. The reset restores those tooltips on the next switch.
                ToolStripStatusLabel1.Text = "消去する部屋線の始点を左クリック"
                ToolStripStatusLabel2.Text = "部屋線消去"
                ToolTip1.SetToolTip(RadioButton補助線, "部屋消去線")
                ToolTip1.SetToolTip(RadioButtonエリア削除, "部屋消去線削除")

                RadioButton補助線.Visible = True
                RadioButtonエリア削除.Visible = True
                GroupBox2.Width = 55
                GroupBox2.Height = 61

                RadioButton部屋線消去.FlatStyle = Windows.Forms.FlatStyle.Popup


                If RadioButton補助線.Checked = True Then
                    GamenSaihyoji()
                Else
                    RadioButton補助線.Checked = True
                End If

                ToolStripStatusLabel3.Text = "消去線"

                WorkLineCount = LineCount

                ToolStripSeparator14.Visible = True
                部屋線消去全削除ToolStripMenuItem.Visible = True
                一般表示ToolStripMenuItem.Checked = True
                一般バックデータ表示ToolStripMenuItem.Checked = False
                バックデータ表示ToolStripMenuItem.Checked = False

                Label壁量Ｘ題.Visible = False
                Label壁量Ｙ題.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ.Visible = False
                RadioButton補助線.Enabled = True

            Case Is = 7
                If RadioButton通り芯入力.Checked = False Then Exit Sub
                WorkSentakuSyile = 2
                ToolStripStatusLabel2.Text = "通り芯入力"
                RadioButtonＸ方向.Top = 56
                RadioButtonＹ方向.Top = 56

                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True

                RadioButton単線削除.Visible = True
                RadioButtonＸ方向.Visible = True
                RadioButtonＹ方向.Visible = True
                Button通り芯一括.Visible = True
                GroupBox2.Width = 55
                GroupBox2.Height = 84

                RadioButton通り芯入力.FlatStyle = Windows.Forms.FlatStyle.Popup
                If RadioButtonＸ方向.Checked = True Then
                    GamenSaihyoji()
                Else
                    RadioButtonＸ方向.Checked = True
                End If
                ToolStripStatusLabel1.Text = "　**Ｙ軸入力**　入力状態「端点」で、壁・柱を左クリック　軸名を右クリックで、赤・緑切替"


                ' Group原点 is aligned with GroupBox1's left edge but placed 3 pixels below
                ' GroupBox2. It is shown only when 任意軸名 is unchecked.
                Group原点.Left = GroupBox1.Left
                Group原点.Top = GroupBox2.Top + GroupBox2.Height + 3
                通り芯編集ToolStripMenuItem.Visible = True

                一般表示ToolStripMenuItem.Checked = True
                一般バックデータ表示ToolStripMenuItem.Checked = False
                バックデータ表示ToolStripMenuItem.Checked = False
                LabelＸ座標D題.Visible = False
                LabelＹ座標D題.Visible = False
                Label壁量Ｘ題.Visible = False
                Label壁量Ｙ題.Visible = False
                LabelＸ座標D.Visible = False
                LabelＹ座標D.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ.Visible = False
                If RadioButtonＹ方向.Checked = False Then
                    RadioButtonＸ方向.Checked = True
                End If
                ToolTip1.SetToolTip(RadioButtonＸ方向, "Ｘ方向Ｙ軸通り芯")
                ToolTip1.SetToolTip(RadioButtonＹ方向, "Ｙ方向Ｘ軸通り芯")
                ToolTip1.SetToolTip(RadioButton補助線, "斜め軸芯")
                ToolTip1.SetToolTip(RadioButton単線削除, "通り芯削除")
                ToolTip1.SetToolTip(RadioButtonエリア削除, "斜め軸芯削除")
                ToolTip1.SetToolTip(RadioButton選択, "任意軸名付加")

                ' SinGenten 0 to 3 selects one of the four origin corner buttons. Any other value
                ' leaves the group's selection unchanged.
                If SinGenten = 0 Then
                    Radio原点左下.Checked = True
                End If
                If SinGenten = 1 Then
                    Radio原点左上.Checked = True
                End If
                If SinGenten = 2 Then
                    Radio原点右上.Checked = True
                End If
                If SinGenten = 3 Then
                    Radio原点右下.Checked = True
                End If
                If 任意軸名ToolStripMenuItem.Checked = True Then
                    Group原点.Visible = False
                Else
                    Group原点.Visible = True

                End If
                GentenHyoChk = False


                ' Scans CadData for the first row whose column 0 is 4. If such a row exists and
                ' SinCount is 0, 通り芯一括作成確認 runs and the button turns green. Either way the scan
                ' stops at that first row.
                If LineCount <> 0 Then
                    For Kai4 = 1 To LineCount
                        If CadData(Kai4, 0) = 4 Then

                            If SinCount = 0 Then

                                通り芯一括作成確認()

                                ' RGB packs red, green and blue into the OLE colour order that
                                ' ColorTranslator.FromOle reads, so RGB(0, 125, 0) gives a dark
                                ' green.
                                Button通り芯一括.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0))
                                ToolTip1.SetToolTip(Button通り芯一括, "通り芯一括変換：緑")

                            End If

                            Exit For
                        End If
                    Next
                End If

                ' The colour set by the scan above is replaced here. The button ends green only if
                ' SinCount is above 0 and no SinData row has 9 in column 7; otherwise it ends red.
                ' Example: SinCount 3 with column 7 values 2, 2 and 9 leaves it red.
                Button通り芯一括.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                ToolTip1.SetToolTip(Button通り芯一括, "通り芯一括変換：赤")

                If SinCount > 0 Then
                    Dim Kai7 As Integer
                    Kai7 = 0
                    For Kai4 = 1 To SinCount
                        If SinData(Kai4, 7) = 9 Then
                            Kai7 = 1

                        End If
                    Next

                    If Kai7 = 0 Then
                        Button通り芯一括.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0))
                        ToolTip1.SetToolTip(Button通り芯一括, "通り芯一括変換：緑")
                    End If
                End If

                RadioButton補助線.Enabled = True

            Case Is = 8
                If RadioButton床面積入力.Checked = False Then Exit Sub

                WorkSentakuSyile = 5
                ToolStripStatusLabel2.Text = "1/4床面積"
                RadioButtonＸ方向.Top = 56
                RadioButtonＹ方向.Top = 56


                RadioButton単線削除.Visible = True
                RadioButtonＸ方向.Visible = True
                RadioButtonＹ方向.Visible = True

                GroupBox2.Width = 55
                GroupBox2.Height = 84

                RadioButton床面積入力.FlatStyle = Windows.Forms.FlatStyle.Popup
                JusokuEria = 22

                If RadioButtonＸ方向.Checked = True Then
                    GamenSaihyoji()
                Else
                    RadioButtonＸ方向.Checked = True
                End If

                ToolStripStatusLabel1.Text = "　** 1/4床部分を多角形入力 **閉じる前の点で右クリックし確定、戻る場合「Esc」または「戻る」ボタン"

                ' JusokuChk records whether any JusokuCount areas already exist when the mode is
                ' entered.
                If JusokuCount > 0 Then
                    JusokuChk = True
                Else
                    JusokuChk = False
                End If
                ToolStripSeparator14.Visible = True
                床削除ToolStripMenuItem.Visible = True
                LabelＸ座標D題.Visible = False
                LabelＸ座標D.Visible = False

                Label壁量Ｘ題.ForeColor = Color.Black
                Label壁量Ｙ題.ForeColor = Color.Black

                Label壁量Ｘ.Text = ""
                Label壁量Ｙ.Text = ""

                ToolTip1.SetToolTip(RadioButtonＸ方向, "上下範囲作成")
                ToolTip1.SetToolTip(RadioButtonＹ方向, "左右範囲作成")
                ToolTip1.SetToolTip(RadioButton単線削除, "1/4床削除")
                ' Mode 8 reuses the delta and quantity labels: LabelＹ座標D shows the ratio between
                ' the two sides, and the quantity pair shows index 0 as 下充足率 and index 1 as 上充足率.
                LabelＹ座標D題.Text = "壁率比："
                Label壁量Ｘ題.Text = "下充足率："
                Label壁量Ｙ題.Text = "上充足率："
                ' These four area routines run before the ratios below are worked out from
                ' SumKabe1P4X and HituyoKabe1P4X for the current floor, Kaisu.
                JusokuKoyauraMenseki()

                JusokuBalconyMenseki()
                JusokuBal3Menseki()
                JusokuKAIBETUMenseki()

                ' Each side's ratio is SumKabe1P4X divided by HituyoKabe1P4X, truncated to two
                ' decimals rather than rounded. Example: 12.37 over 10 gives 123.7, Fix gives 123,
                ' and the result is 1.23. A HituyoKabe1P4X of 0 gives a ratio of 0 instead of a
                ' division.
                If HituyoKabe1P4X(Kaisu, 1) = 0 Then
                    JusokuRituX(Kaisu, 1) = 0
                Else
                    JusokuRituX(Kaisu, 1) = Fix(SumKabe1P4X(Kaisu, 1) / HituyoKabe1P4X(Kaisu, 1) * 100) / 100
                End If

                If HituyoKabe1P4X(Kaisu, 0) = 0 Then
                    JusokuRituX(Kaisu, 0) = 0
                Else
                    JusokuRituX(Kaisu, 0) = Fix(SumKabe1P4X(Kaisu, 0) / HituyoKabe1P4X(Kaisu, 0) * 100) / 100
                End If

                ' If both ratios are at least 1, JusokuKabeRitu holds the OK text. Otherwise it
                ' holds the smaller ratio over the larger, again truncated. Example: 0.8 and 1.2
                ' give 0.8 / 1.2 = 0.666…, Fix(66.6) = 66, so 0.66.
                If JusokuRituX(Kaisu, 0) >= 1 And JusokuRituX(Kaisu, 1) >= 1 Then

                    JusokuKabeRitu(Kaisu, 1) = "両端壁量充足率１以上　OK"

                Else
                    If JusokuRituX(Kaisu, 0) <= JusokuRituX(Kaisu, 1) Then
                        JusokuKabeRitu(Kaisu, 1) = Fix(JusokuRituX(Kaisu, 0) / JusokuRituX(Kaisu, 1) * 100) / 100
                    Else
                        If JusokuRituX(Kaisu, 0) > JusokuRituX(Kaisu, 1) Then
                            JusokuKabeRitu(Kaisu, 1) = Fix(JusokuRituX(Kaisu, 1) / JusokuRituX(Kaisu, 0) * 100) / 100
                        End If
                    End If
                End If


                ' The OK text is recognised by its first character and its last two. Otherwise a
                ' ratio above 0.5 shows in blue with OK (0.66 gives "0.66 OK"), and one at or
                ' below 0.5 shows in red with NG. The final black branch is reached only when
                ' neither comparison holds, which happens for NaN.
                If Microsoft.VisualBasic.Right(JusokuKabeRitu(Kaisu, 1), 2) = "OK" And Microsoft.VisualBasic.Left(JusokuKabeRitu(Kaisu, 1), 1) = "両" Then

                    LabelＹ座標D.ForeColor = Color.Blue

                    LabelＹ座標D.Text = "OK"
                Else
                    If JusokuKabeRitu(Kaisu, 1) > 0.5 Then
                        LabelＹ座標D.ForeColor = Color.Blue

                        LabelＹ座標D.Text = Format(JusokuKabeRitu(Kaisu, 1), "0.00") + " OK"
                    Else
                        If JusokuKabeRitu(Kaisu, 1) <= 0.5 Then

                            LabelＹ座標D.ForeColor = Color.Red
                            LabelＹ座標D.Text = Format(JusokuKabeRitu(Kaisu, 1), "0.00") + " NG"
                        Else
                            LabelＹ座標D.ForeColor = Color.Black
                            LabelＹ座標D.Text = Format(JusokuKabeRitu(Kaisu, 1), "0.00")

                        End If
                    End If
                End If
                Label壁量Ｘ.Text = Format(JusokuRituX(Kaisu, 0), "0.00")
                Label壁量Ｙ.Text = Format(JusokuRituX(Kaisu, 1), "0.00")

                ' When both side ratios are 0, the smaller-over-larger step divides 0 by 0, which
                ' gives NaN for floating-point values. NaN fails both comparisons and is formatted
                ' in black; this test recognises that formatted text and blanks the label.
                If LabelＹ座標D.Text = "NaN (非数値)" Then
                    LabelＹ座標D.Text = ""
                End If

                ' The message appears when no JusokuCount areas exist yet, and the mode stays
                ' active after it.
                If JusokuCount = 0 Then
                    System.Windows.Forms.MessageBox.Show("充足率は、既に自動計算されています。" + vbCr + vbCr + _
                                                         "よって、支障が無ければ、充足率計算用" + vbCr + _
                                                         "エリアを入力する必要はありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If


            Case Is = 9
                If RadioButtonバルコニー.Checked = False Then Exit Sub
                WorkSentakuSyile = 10
                ToolStripStatusLabel2.Text = "バルコニー"


                ' Mode 9 reuses the floor sub-tools with balcony tooltips, putting 四角床 and 三角床
                ' side by side at Top 102 under 数値入力 at 79.
                RadioButton数値入力.Top = 79

                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True

                RadioButton単線削除.Visible = True
                RadioButton移動.Visible = True
                RadioButton複写.Visible = True
                RadioButton平行複写.Visible = True

                RadioButton三角床.Visible = True
                RadioButton四角床.Visible = True
                RadioButton数値入力.Visible = True
                RadioButton三角編集.Visible = True
                Button接合金物一覧.Visible = False

                RadioButton四角床.Top = 102
                RadioButton三角床.Top = 102
                RadioButton三角編集.Top = 33
                RadioButton三角編集.Left = 27
                ToolTip1.SetToolTip(RadioButton三角編集, "三角ﾊﾞﾙｺﾆｰ・補助線編集" + vbCr + "右クリック：三角ﾊﾞﾙｺﾆｰ選択")
                ToolTip1.SetToolTip(RadioButton単線削除, "ﾊﾞﾙｺﾆｰ・補助線削除")
                ToolTip1.SetToolTip(RadioButton数値入力, "ﾊﾞﾙｺﾆｰ数値入力")
                ToolTip1.SetToolTip(RadioButton四角床, "四角ﾊﾞﾙｺﾆｰ")
                ToolTip1.SetToolTip(RadioButton三角床, "三角ﾊﾞﾙｺﾆｰ")

                GroupBox2.Width = 55
                GroupBox2.Height = 130

                RadioButtonバルコニー.FlatStyle = Windows.Forms.FlatStyle.Popup

                If RadioButton四角床.Checked = True Then
                    GamenSaihyoji()
                Else
                    RadioButton四角床.Checked = True
                End If
                ToolStripStatusLabel3.Text = "四角ﾊﾞﾙｺﾆｰ"
                バルコニーその他床全削除ToolStripMenuItem.Visible = True
                ToolStripSeparator13.Visible = True
                補助線全削除ToolStripMenuItem.Visible = True
                補助線延長ToolStripMenuItem.Visible = True
                補助線連結ToolStripMenuItem.Visible = True

                Label壁量Ｘ題.Text = "床面積＝"
                Label壁量Ｙ題.Visible = False
                Label壁量Ｙ.Visible = False

                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False
                Else
                    RadioButton補助線.Enabled = True

                End If
                RadioButton三角編集.Enabled = True

            Case Is = 10
                If RadioButton準耐力壁.Checked = False Then Exit Sub
                WorkSentakuSyile = 9
                ToolStripStatusLabel2.Text = "準耐力壁"
                RadioButton準壁1.Top = 79
                RadioButton準壁2.Top = 79
                RadioButton準壁3.Top = 102
                RadioButton準壁4.Top = 102
                RadioButton準壁5.Top = 125
                RadioButton準壁6.Top = 125


                ' 数値入力 sits at Top 10, above the usual first row. 準壁1 to 準壁6 are laid out two per
                ' row at Tops 79, 102 and 125.
                RadioButton数値入力.Top = 10
                RadioButton選択2.Top = 56
                RadioButton選択2.Left = 4

                RadioButton三角編集.Top = 56
                RadioButton三角編集.Left = 27

                RadioButton計測.Top = 148
                RadioButton計測.Left = 27


                RadioButton選択.Visible = True

                RadioButton数値入力.Visible = True
                RadioButton単線削除.Visible = True
                RadioButtonエリア削除.Visible = True
                RadioButton準壁1.Visible = True
                RadioButton準壁2.Visible = True
                RadioButton準壁3.Visible = True
                RadioButton準壁4.Visible = True
                RadioButton準壁5.Visible = True
                RadioButton準壁6.Visible = True
                RadioButton選択2.Visible = True
                RadioButton計測.Visible = True
                RadioButton三角編集.Visible = True
                Button接合金物一覧.Visible = False

                ToolTip1.SetToolTip(RadioButton三角編集, "準耐力壁・補助線編集")
                ToolTip1.SetToolTip(RadioButton選択2, "準壁等複数選択編集")
                ToolTip1.SetToolTip(RadioButton単線削除, "単線削除")
                ToolTip1.SetToolTip(RadioButtonエリア削除, "エリア削除")
                ToolTip1.SetToolTip(RadioButton数値入力, "準壁数値入力")


                GroupBox2.Width = 55
                GroupBox2.Height = 176

                RadioButton準耐力壁.FlatStyle = Windows.Forms.FlatStyle.Popup

                If RadioButton準壁1.Checked = True Then
                    GamenSaihyoji()
                Else
                    RadioButton準壁1.Checked = True
                End If
                準耐力壁全削除ToolStripMenuItem.Visible = True
                腰垂壁削除ToolStripMenuItem.Visible = True
                ToolStripSeparator13.Visible = True
                補助線全削除ToolStripMenuItem.Visible = True
                補助線延長ToolStripMenuItem.Visible = True
                補助線連結ToolStripMenuItem.Visible = True

                Label壁量Ｘ題.Text = "壁量X："
                Label壁量Ｙ題.Text = "壁量Y："
                ' The quantity labels show Seino_SumKabeRyoX and Seino_SumKabeRyoY for the current
                ' floor, formatted to two decimals.
                Label壁量Ｘ.Text = Format(Seino_SumKabeRyoX(Kaisu), "0.00")
                Label壁量Ｙ.Text = Format(Seino_SumKabeRyoY(Kaisu), "0.00")
                RadioButton三角編集.Enabled = True

            Case Is = 11
                If RadioButton床剛性.Checked = False Then Exit Sub
                WorkSentakuSyile = 11
                ToolStripStatusLabel2.Text = "床剛性"
                ' On entry, mode 11 resets SuiheiyukaNo and, further down, YukakukakuHyojiChk to
                ' 0, and unchecks 床剛性認識番号表示.
                SuiheiyukaNo = 0
                床剛性認識番号表示ToolStripMenuItem.Checked = False
                ToolTip1.SetToolTip(RadioButton多角入力, "床剛性")

                RadioButton平行複写.Left = 27
                RadioButton平行複写.Top = 33

                RadioButton多角入力.Top = 56
                RadioButton火打.Top = 56

                RadioButton選択2.Left = 4
                RadioButton選択2.Top = 79

                RadioButton三角編集.Top = 79
                RadioButton三角編集.Left = 27

                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True
                RadioButton単線削除.Visible = True
                RadioButton平行複写.Visible = True

                RadioButton多角入力.Visible = True
                RadioButton多角入力.Enabled = True
                RadioButton火打.Visible = True

                RadioButton選択2.Visible = True

                RadioButton三角編集.Visible = True


                Button床区画表示.Visible = True
                Button床区画表示.Enabled = True
                Button水平構面床倍率一覧.Visible = True
                Button水平構面床倍率一覧.Top = 102
                Button水平構面床倍率一覧.Left = 4
                Button床区画表示.Top = 116
                Button床区画表示.Left = 4

                ' The tooltip for Button床区画表示 lists its display cycle only when YukaKukakuCount is
                ' above 0; otherwise it says no partitions exist. The button is enabled either
                ' way.
                If YukaKukakuCount > 0 Then
                    ToolTip1.SetToolTip(Button床区画表示, "床区画表示切替" + vbCr +
                                                         "Ｘ方向床区画" + vbCr +
                                                         "　　↓" + vbCr +
                                                         "Ｙ方向床区画" + vbCr +
                                                         "　　↓" + vbCr +
                                                         "表示なし")
                Else

                    ToolTip1.SetToolTip(Button床区画表示, "床区画表示切替" + vbCr + "床区画が存在していません")

                End If
                YukakukakuHyojiChk = 0


                Button接合金物一覧.Visible = False

                ToolTip1.SetToolTip(RadioButton三角編集, "床剛性・補助線編集" + vbCr + "右クリック：床剛性選択")
                ToolTip1.SetToolTip(RadioButton選択2, "火打複数選択編集")
                ToolTip1.SetToolTip(RadioButton単線削除, "床剛性削除")


                GroupBox2.Width = 55
                GroupBox2.Height = 135

                RadioButton床剛性.FlatStyle = Windows.Forms.FlatStyle.Popup

                LabelＸ座標D題.Visible = False
                LabelＸ座標D.Visible = False
                LabelＹ座標D題.Visible = False
                LabelＹ座標D.Visible = False
                Label壁量Ｘ題.Text = "火打種類"
                Label壁量Ｘ.Text = ""
                Label壁量Ｙ題.Visible = False
                Label壁量Ｙ.Visible = False

                If RadioButton多角入力.Checked = True Then
                    GamenSaihyoji()
                Else
                    RadioButton多角入力.Checked = True
                End If

                ToolStripSeparator14.Visible = True
                床剛性全削除ToolStripMenuItem.Visible = True
                火打全削除ToolStripMenuItem.Visible = True
                火打一括変換ToolStripMenuItem.Visible = True
                ToolStripSeparator31.Visible = True
                床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Visible = True
                一般表示ToolStripMenuItem.Checked = True
                一般バックデータ表示ToolStripMenuItem.Checked = False
                バックデータ表示ToolStripMenuItem.Checked = False
                床剛性認識番号表示ToolStripMenuItem.Enabled = True
                床剛性範囲下地塗ToolStripMenuItem.Enabled = True
                床剛性一覧表ToolStripMenuItem.Enabled = True
                ToolStripSeparator13.Visible = True
                補助線全削除ToolStripMenuItem.Visible = True
                補助線延長ToolStripMenuItem.Visible = True
                補助線連結ToolStripMenuItem.Visible = True

                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False
                Else
                    RadioButton補助線.Enabled = True

                End If
                RadioButton三角編集.Enabled = True
                ' KekkaFormChk is 1 only in modes 11 and 12; the reset sets it to 0 on every
                ' switch.
                KekkaFormChk = 1
                ToolStripSeparator32.Visible = True
                床剛性一覧表ToolStripMenuItem.Visible = True
                床剛性範囲下地塗ToolStripMenuItem.Visible = True
                床剛性認識番号表示ToolStripMenuItem.Visible = True
            Case Is = 12
                If RadioButton耐力壁線.Checked = False Then Exit Sub
                WorkSentakuSyile = 8
                ToolStripStatusLabel2.Text = "耐力壁線"
                RadioButtonエリア削除.Top = 10
                RadioButton耐壁線.Top = 33
                RadioButtonＸ方向.Top = 56
                RadioButtonＹ方向.Top = 56
                RadioButton三角編集.Top = 79
                RadioButton三角編集.Left = 27

                Button床区画表示.Visible = True
                Button床区画表示.Top = 102
                Button床区画表示.Left = 4
                ' YukaGoseiHyojiChk starts at 0 in this mode, and Button床区画表示 is shown but
                ' disabled.
                YukaGoseiHyojiChk = 0

                RadioButton選択.Visible = True
                RadioButton単線削除.Visible = True
                RadioButtonエリア削除.Visible = True
                RadioButtonＸ方向.Visible = True
                RadioButtonＹ方向.Visible = True
                RadioButton耐壁線.Visible = True
                RadioButton三角編集.Visible = True
                Button接合金物一覧.Visible = False
                Button床区画表示.Enabled = False


                GroupBox2.Width = 55
                GroupBox2.Height = 122

                ToolStripSeparator14.Visible = True
                床区画削除ToolStripMenuItem.Visible = True
                耐力壁線設定ToolStripMenuItem.Visible = True
                床区画一括作成ToolStripMenuItem.Visible = True
                原点移動ToolStripMenuItem.Enabled = False
                データ２点移動ToolStripMenuItem.Enabled = False
                一般表示ToolStripMenuItem.Checked = True
                一般バックデータ表示ToolStripMenuItem.Checked = False
                バックデータ表示ToolStripMenuItem.Checked = False
                床剛性認識番号表示ToolStripMenuItem.Enabled = True
                床剛性認識番号表示ToolStripMenuItem.Checked = False
                床剛性範囲下地塗ToolStripMenuItem.Enabled = True
                床剛性一覧表ToolStripMenuItem.Enabled = False

                LabelＸ座標D題.Visible = False
                LabelＹ座標D題.Visible = False
                Label壁量Ｘ題.Visible = False
                Label壁量Ｙ題.Visible = False
                LabelＸ座標D.Visible = False
                LabelＹ座標D.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ.Visible = False

                ToolTip1.SetToolTip(RadioButtonＸ方向, "Ｘ方向床区画作成")
                ToolTip1.SetToolTip(RadioButtonＹ方向, "Ｙ方向床区画作成")
                ToolTip1.SetToolTip(RadioButton単線削除, "床区画削除")
                ToolTip1.SetToolTip(RadioButtonエリア削除, "耐力壁線関連DATA削除")
                ToolTip1.SetToolTip(RadioButton三角編集, "床区画編集" + vbCr + "右クリック：床区画選択")
                ToolTip1.SetToolTip(Button床区画表示, "床剛性表示" + vbCr + "Ｘ方向Ｙ方向床区画選択時" + vbCr + "使用可")
                床区画床剛性表示ToolStripMenuItem.Checked = False
                ToolStripSeparator32.Visible = True
                床剛性範囲下地塗ToolStripMenuItem.Visible = True
                床剛性認識番号表示ToolStripMenuItem.Visible = True
                RadioButton耐力壁線.FlatStyle = Windows.Forms.FlatStyle.Popup
                YukaKukakuHoko = 0
                ' Mode 12 fixes WorkStyle at 33 and YukaKukakuHoko at 0 before its default
                ' sub-tool is chosen. The origin and two-point move items stay disabled for this
                ' mode only.
                WorkStyle = 33


                If RadioButton耐壁線.Checked = True Then
                    GamenSaihyoji()
                Else
                    RadioButton耐壁線.Checked = True

                End If
                KekkaFormChk = 1

                ' Automatic setup is offered only when SinCount and LineCount are both non-zero
                ' and no SinData row has a positive Val in column 8. A single such row jumps to
                ' DEG_END, skipping everything else in this case, including the redraw at
                ' DEG_LIN3.
                If SinCount <> 0 Then

                    If LineCount <> 0 Then
                        For BB5 = 1 To SinCount
                            If Val(SinData(BB5, 8)) > 0 Then
                                GoTo DEG_END
                            End If
                        Next

                        ' If the user accepts, 耐力壁線一括作成確認 and then TairyokukabeSantei run. CadData
                        ' then decides the next step. With no type 13 row, control jumps to the
                        ' DEG_LIN2 message. With a type 13 row and also a type 14 row, it goes
                        ' there as well. Only type 13 without type 14 leads to the offer of
                        ' automatic floor partition creation. Declining this first dialog skips
                        ' all of it, including the final redraw.
                        If System.Windows.Forms.MessageBox.Show("耐力線の設定を、自動で行います。" + vbCr + vbCr + "よろしいですか？", "確認",
                                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                                    MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                            耐力壁線一括作成確認()

                            TairyokukabeSantei()

                            For AA4 = 1 To LineCount
                                If CadData(AA4, 0) = 13 Then
                                    GoTo DEG_LIN
                                End If
                            Next
                            GoTo DEG_LIN2

DEG_LIN:
                            For AA4 = 1 To LineCount
                                If CadData(AA4, 0) = 14 Then
                                    GoTo DEG_LIN2
                                End If
                            Next

                            If System.Windows.Forms.MessageBox.Show("床区画を自動で作成します。" + vbCr + vbCr + "よろしいですか？", "確認",
                                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                                        MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                                床区画一括作成確認()

                                ' RadioButtonＸ方向 is checked after the partitions are built and
                                ' before 床区画複数剛性判定 runs.
                                RadioButtonＸ方向.Checked = True
                                床区画複数剛性判定()

                            End If

                            GoTo DEG_LIN3
' The message path falls through into DEG_LIN3, so the redraw runs after this message as well as
' after the partition dialog.
DEG_LIN2:
                            System.Windows.Forms.MessageBox.Show("床剛性が入力されていないか、" + vbCr + "床区画が既に入力されていますので、" + vbCr + _
                                                                 vbCr + "床区画の作成を中止します。", "情報", _
                                                                 MessageBoxButtons.OK, MessageBoxIcon.Information)


DEG_LIN3:
                            ' JikuHyoji is reset to 0 right before the redraw.
                            JikuHyoji = 0
                            Call GamenSaihyoji()
                        End If
                    End If
                End If

            Case Is = 13
                If RadioButton面積ライン.Checked = False Then Exit Sub
                WorkSentakuSyile = 12
                ToolStripStatusLabel2.Text = "面積ﾗｲﾝ入力"
                RadioButton面積ライン.FlatStyle = Windows.Forms.FlatStyle.Popup
                ToolStripSeparator14.Visible = True
                面積ライン削除ToolStripMenuItem.Visible = True
                ToolStripSeparator13.Visible = True
                補助線全削除ToolStripMenuItem.Visible = True
                補助線延長ToolStripMenuItem.Visible = True
                補助線連結ToolStripMenuItem.Visible = True
                ToolTip1.SetToolTip(RadioButton単線削除, "ライン削除")
                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True
                RadioButton床面積ライン.Visible = True
                RadioButton屋根ライン.Visible = True
                RadioButtonバルライン.Visible = True
                RadioButton小屋裏ライン.Visible = True
                RadioButton単線削除.Visible = True
                RadioButton平行複写.Visible = True
                RadioButton三角編集.Visible = True
                ToolTip1.SetToolTip(RadioButton三角編集, "面積ライン編集" + vbCr + "右クリック：面積ライン選択")
                RadioButton計測.Visible = True
                Button接合金物一覧.Visible = False
                Label壁量Ｘ題.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ題.Visible = False
                Label壁量Ｙ.Visible = False
                RadioButton床面積ライン.Top = 33
                RadioButton床面積ライン.Left = 4
                RadioButton屋根ライン.Top = 33
                RadioButton屋根ライン.Left = 27
                RadioButtonバルライン.Top = 56
                RadioButtonバルライン.Left = 4
                RadioButton小屋裏ライン.Top = 56
                RadioButton小屋裏ライン.Left = 27
                RadioButton単線削除.Top = 79
                RadioButton単線削除.Left = 4
                RadioButton平行複写.Top = 79
                RadioButton平行複写.Left = 27
                RadioButton三角編集.Top = 102
                RadioButton三角編集.Left = 27
                RadioButton計測.Top = 102
                RadioButton計測.Left = 4
                ' The 交点 tooltip now warns that intersections with area lines cannot be used; the
                ' reset restores the plain caption on the next switch.
                ToolTip1.SetToolTip(RadioButton交点, "面積ﾗｲﾝとの交点は" + vbCr + "使用できません")

                ' The available line types depend on Kaisu. Kaisu 1 allows only 床面積ライン. Kaisu 2 or
                ' 3 allows all four, with 床面積ライン checked. Kaisu 4 allows 屋根ライン and 小屋裏ライン, with
                ' 屋根ライン checked. Any other Kaisu changes none of them, so they keep their previous
                ' enabled and checked states.
                If Kaisu = 1 Then

                    RadioButton床面積ライン.Enabled = True
                    RadioButton屋根ライン.Enabled = False
                    RadioButtonバルライン.Enabled = False
                    RadioButton小屋裏ライン.Enabled = False
                    RadioButton床面積ライン.Checked = True
                Else
                    If Kaisu = 2 Or Kaisu = 3 Then
                        RadioButton床面積ライン.Enabled = True
                        RadioButton屋根ライン.Enabled = True
                        RadioButtonバルライン.Enabled = True
                        RadioButton小屋裏ライン.Enabled = True
                        RadioButton床面積ライン.Checked = True
                    Else
                        If Kaisu = 4 Then
                            RadioButton床面積ライン.Enabled = False
                            RadioButton屋根ライン.Enabled = True
                            RadioButtonバルライン.Enabled = False
                            RadioButton小屋裏ライン.Enabled = True
                            RadioButton屋根ライン.Checked = True

                        End If
                    End If
                End If


                GroupBox2.Width = 55
                GroupBox2.Height = 131
                If 補助線表示ToolStripMenuItem.Checked = False Then

                    RadioButton補助線.Enabled = False
                Else
                    RadioButton補助線.Enabled = True

                End If

                RadioButton三角編集.Enabled = True

            Case Is = 14
                If RadioButton壁長ライン.Checked = False Then Exit Sub
                WorkSentakuSyile = 13
                ToolStripStatusLabel2.Text = "壁長ﾗｲﾝ入力"
                RadioButton壁長ライン.FlatStyle = Windows.Forms.FlatStyle.Popup
                ToolStripSeparator14.Visible = True
                壁長ライン削除ToolStripMenuItem.Visible = True
                ToolTip1.SetToolTip(RadioButton単線削除, "壁長削除")
                RadioButton選択.Visible = True
                RadioButton選択2.Visible = True
                RadioButton外壁ライン.Visible = True
                RadioButton内壁ライン.Visible = True
                RadioButton単線削除.Visible = True
                Button接合金物一覧.Visible = False
                Label壁量Ｘ題.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ題.Visible = False
                Label壁量Ｙ.Visible = False

                ' Both selection buttons are enabled only when Check布基礎概算 is checked and Kaisu is
                ' 1; otherwise they are disabled.
                If Check布基礎概算.Checked = True And Kaisu = 1 Then
                    RadioButton選択.Enabled = True
                    RadioButton選択2.Enabled = True

                Else
                    RadioButton選択.Enabled = False
                    RadioButton選択2.Enabled = False

                End If

                ' Mode 14 moves 選択 and 単線削除 into the top row at Top 10; the reset does not return
                ' 選択 to a default position.
                RadioButton選択.Top = 10
                RadioButton選択.Left = 4
                RadioButton単線削除.Top = 10

                RadioButton単線削除.Left = 27
                RadioButton選択2.Top = 33
                RadioButton選択2.Left = 4
                RadioButton外壁ライン.Top = 56
                RadioButton外壁ライン.Left = 4
                RadioButton内壁ライン.Top = 56
                RadioButton内壁ライン.Left = 27
                RadioButton外壁ライン.Checked = True
                GroupBox2.Width = 55
                GroupBox2.Height = 84
                ToolTip1.SetToolTip(RadioButton交点, "壁長ﾗｲﾝとの交点は" + vbCr + "使用できません")
                ' Under the same condition, the shared Group小屋太陽Ｐ is relabelled ｷｿ無, １階 and ２階
                ' with １階 selected, and Radio太陽Ｐ is disabled when Kaidate is 0.
                If Check布基礎概算.Checked = True And Kaisu = 1 Then
                    Radio両方.Text = "ｷｿ無"
                    Radio小屋裏.Text = "１階"
                    Radio太陽Ｐ.Text = "２階"

                    If Kaidate = 0 Then
                        Radio太陽Ｐ.Enabled = False
                    Else
                        Radio太陽Ｐ.Enabled = True
                    End If
                    Radio小屋裏.Checked = True
                    Group小屋太陽Ｐ.Left = GroupBox2.Left
                    Group小屋太陽Ｐ.Top = GroupBox2.Top + GroupBox2.Height + 5

                    Group小屋太陽Ｐ.Visible = True
                End If

        End Select
' Reached after any case finishes or through mode 12's GoTo; runs that left through a case's Exit
' Sub never get here.
DEG_END:


        ' GroupBox2 reappears unless Saisyo1Chk is set, and focus then moves to main_bord.
        If Saisyo1Chk = False Then GroupBox2.Visible = True

        main_bord.Focus()

        ' The cursor returns to the default only on this path.
        Cursor.Current = Cursors.Default

    End Sub

End Class
