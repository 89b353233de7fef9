' Switches the main CAD form between its views (overview settings, floors 1 to 3, roof,
' calculation results, and X, Y and diagonal framing) from one handler shared by nine toolbar
' buttons, chosen by each button's Tag. A common preamble clears every view button and shows its
' unselected image. A first Select Case then does the per-button work, and a second one finishes
' the floor views (Tags 16 to 18) and the framing views (Tags 20 to 22). Form-wide state carries
' the current floor (Kaisu), the last framing view (DfJiku), the drawing mode (JikuHyoji) and
' saved status-bar text between calls.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole view switch on one click. The top section always clears every view button, so
    ''' any path that refuses the switch and leaves early must check a button again itself, usually
    ''' the floor button picked by Kaisu. Without that, the toolbar would show no current view. Tags
    ''' 15, 19 and 25 are finished entirely inside the first Select Case. Tags 16 to 18 and 20 to 22
    ''' also go through the second one, unless they exit first.
    ''' </summary>
    Private Sub ToolStripグループ１_Click(sender As Object, e As EventArgs) _
        Handles ToolStripＸ方向軸組.Click, _
        ToolStripＹ方向軸組.Click, _
        ToolStrip斜め軸組.Click, _
        ToolStrip２階.Click, _
        ToolStrip３階.Click, _
        ToolStripＲ階.Click, _
        ToolStrip概要.Click, _
        ToolStrip１階.Click, _
        ToolStrip計算結果.Click

        ' A positive HojoHensyu blocks every view change, and it does so before anything is
        ' touched, so the toolbar keeps its current checked button and images.
        If HojoHensyu > 0 Then
            Exit Sub
        End If

        ' Every view button is cleared here and shown with its unselected image. Only the branch
        ' that accepts the click sets its own button back to Checked, with the selected image.
        ToolStrip概要.Checked = False
        ToolStrip１階.Checked = False
        ToolStrip２階.Checked = False
        ToolStrip３階.Checked = False
        ToolStripＲ階.Checked = False
        ToolStrip計算結果.Checked = False
        ToolStripＸ方向軸組.Checked = False
        ToolStripＹ方向軸組.Checked = False
        ToolStrip斜め軸組.Checked = False

        ToolStrip概要.Image = My.Resources.Settei1
        ToolStrip１階.Image = My.Resources.K1f1
        ToolStrip２階.Image = My.Resources.K2f1
        ToolStrip３階.Image = My.Resources.K3f1
        ToolStripＲ階.Image = My.Resources.KRf1
        ToolStrip計算結果.Image = My.Resources.keisan01
        ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
        ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
        ToolStrip斜め軸組.Image = My.Resources.Njiku1

        ' These input modes are enabled again on every switch, because the roof branch (Tag 25)
        ' disables them all and no other branch enables them again.
        RadioButton床入力.Enabled = True
        RadioButton壁入力.Enabled = True
        RadioButton柱入力.Enabled = True
        RadioButton梁入力.Enabled = True
        RadioButton小屋裏物置.Enabled = True
        RadioButton部屋線消去.Enabled = True
        RadioButton通り芯入力.Enabled = True
        RadioButton床面積入力.Enabled = True
        RadioButton壁長ライン.Enabled = True

        ' When both TaiSinTokyu and TaiHuTokyu equal 1, the balcony, semi-bearing wall, floor
        ' rigidity and bearing wall line modes are disabled. Any other pair of values, for example
        ' 2 and 1, enables all four.
        If (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
            RadioButtonバルコニー.Enabled = False
            RadioButton準耐力壁.Enabled = False
            RadioButton床剛性.Enabled = False
            RadioButton耐力壁線.Enabled = False
        Else
            RadioButtonバルコニー.Enabled = True
            RadioButton準耐力壁.Enabled = True
            RadioButton床剛性.Enabled = True
            RadioButton耐力壁線.Enabled = True
        End If

        ' When TatemonoJChk is set, 建物重量検査2 runs before the new view is set up, whichever button
        ' was clicked.
        If TatemonoJChk = True Then
            建物重量検査2()
        End If

        ' sender is an Object, so its Tag is read through late binding and compared with the
        ' integer cases. A Tag that matches no case leaves only the top-section changes in effect.
        Select Case sender.tag

            Case 15  '●　概要ボタンから、進んだ場合
                ' Input modes are set only while DXF_HyojiChk is on and the elevation board is
                ' hidden. 梁入力 is checked and then 床入力, so floor input ends up as the selected
                ' mode.
                If DXF_HyojiChk = True And ritumen_bord.Visible = False Then
                    RadioButton梁入力.Checked = True
                    RadioButton床入力.Checked = True
                    List室名一覧.Visible = False
                    GroupBox2.Visible = False
                End If

                ' Sankozu 100 with SankoFormChk set means the SankozuSansyo form is open. It is
                ' closed before the overview is shown, and the same is done for the results and
                ' framing views.
                If Sankozu = 100 And SankoFormChk Then
                    SankozuSansyo.Close()
                End If

                ' WorkLineCount takes a snapshot of LineCount as the overview opens. The floor and
                ' framing branches take the same snapshot.
                KabeSenyoChk = False
                WorkLineCount = LineCount
                直下壁柱ToolStripMenuItem.Checked = False

                Button接合金物一覧.Visible = False

                ToolStrip概要.Checked = True
                ToolStrip概要.Image = My.Resources.Settei2

                ' JikuHyoji 4 marks the overview mode. The floor branches set it to 0, and the
                ' framing branches set it to 1, 2 or 3.
                JikuHyoji = 4
                TabControl1.SelectedTab = TabPage1

                ListBox8.Visible = False

                Group壁種類.Visible = False
                Group壁仕様.Visible = False
                GroupBox1.Visible = False
                GroupBox2.Visible = False
                Panel座標面積.Visible = False
                main_bord.Visible = False
                Panel計測.Visible = False
                Group特壁倍率.Visible = False
                Group特筋かい.Visible = False
                Group小屋太陽Ｐ.Visible = False

                sub_bord.Visible = False
                ritumen_bord.Visible = False
                ShigutiMainBord.Visible = False
                ' Application.DoEvents is called before and after the panels are disabled, so
                ' pending paint and input messages are handled around the change.
                System.Windows.Forms.Application.DoEvents()
                Panel入力状態.Enabled = False
                Panelグリッド分割.Enabled = False
                Panel上下階枠.Enabled = False
                System.Windows.Forms.Application.DoEvents()

                GroupBox3.Visible = False
                TabControl1.Visible = True
                StatusStrip1.Visible = False
                List室名一覧.Visible = False

                Panel筋かい表.Visible = False
                Panel属性移動.Visible = False

                ToolStrip計算結果.Enabled = False
                ToolStripＸ方向軸組.Enabled = False
                ToolStripＹ方向軸組.Enabled = False
                ToolStrip斜め軸組.Enabled = False

                ' ToolStrip保存 is first disabled with the other toolbar buttons and then enabled
                ' again at the save group below. Saving therefore stays available in the overview
                ' while drawing, zoom and scroll are off.
                ToolStrip保存.Enabled = False
                ToolStrip印刷.Enabled = False
                ToolStrip再表示.Enabled = False
                ToolStrip戻る.Enabled = False

                ToolStrip標準.Enabled = False
                ToolStrip拡大１.Enabled = False
                ToolStrip縮小.Enabled = False
                ToolStrip拡大２.Enabled = False
                ToolStrip上移動.Enabled = False
                ToolStrip下移動.Enabled = False
                ToolStrip左移動.Enabled = False
                ToolStrip右移動.Enabled = False

                バックＤＡＴＡ読込ToolStripMenuItem.Enabled = False
                接合金物再計算ToolStripMenuItem.Enabled = False
                壁重複整理ToolStripMenuItem.Enabled = False
                部屋整理ToolStripMenuItem.Enabled = False

                ToolStrip保存.Enabled = True
                上書き保存ToolStripMenuItem.Enabled = True
                名前を付けて保存ToolStripMenuItem.Enabled = True

                ＤＸＦ出力ToolStripMenuItem.Enabled = False
                倒壊解析用ToolStripMenuItem.Enabled = False
                読込バックデータ保存ToolStripMenuItem.Enabled = False
                読込バックデータ破棄ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                通り芯編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                印刷ToolStripMenuItem.Enabled = False

                DXF_HyojiChk = False
                ' A status label reading 壁仕様変更 means the form is leaving a framing view. That view
                ' already saved the floor's status text into StatusLabelSet1 to StatusLabelSet3,
                ' so the saved text is kept here, and a later floor view restores it. In every
                ' other case the saved text is cleared.
                If ToolStripStatusLabel2.Text = "壁仕様変更" Then
                Else
                    StatusLabelSet1 = ""
                    StatusLabelSet2 = ""
                    StatusLabelSet3 = ""
                End If

                ' The special wall and semi-bearing wall modes are not kept across the overview.
                ' Either one is replaced by the selection mode.
                If RadioButton特殊壁.Checked = True Then
                    RadioButton選択.Checked = True
                End If
                If RadioButton準耐力壁.Checked = True Then
                    RadioButton選択.Checked = True
                End If

                ' GentenHyoChk records that the origin group was showing in grid-line input. The
                ' floor and roof views use it to show Group原点 again and then clear the flag.
                If RadioButton通り芯入力.Checked = True And Group原点.Visible = True Then
                    GentenHyoChk = True
                End If
                Group原点.Visible = False


            Case 16  '●　１階ボタンから、進んだ場合
                ' Leaving DXF display hides the elevation board and selects floor input, with the
                ' same check order as the overview branch.
                If DXF_HyojiChk = True Then
                    ritumen_bord.Visible = False

                    RadioButton梁入力.Checked = True
                    RadioButton床入力.Checked = True
                End If

                直下壁柱ToolStripMenuItem.Checked = False
                GamenHyojiChk = True

                ' Kaisu is set before 概要設定１ runs, so that routine sees the floor being opened. It
                ' is set again after the call, together with the framing reset (DfJiku 0), so the
                ' floor value holds from here on.
                Kaisu = 1
                概要設定１()

                Cursor.Current = Cursors.WaitCursor

                ToolStrip１階.Checked = True
                ToolStrip１階.Image = My.Resources.K1f2

                JikuHyoji = 0
                DfJiku = 0
                Kaisu = 1

                ' Floor 1 has no floor below, so the lower-floor reference is disabled and only
                ' the upper one stays available.
                RadioButton下階.Enabled = False
                RadioButton上階.Enabled = True

                ' In work mode 12 the ground floor allows only the floor-area line, which is also
                ' selected. Roof, attic and balcony lines are enabled only on floors 2 and 3.
                If WorkSentakuSyile = 12 Then
                    RadioButton床面積ライン.Enabled = True
                    RadioButton屋根ライン.Enabled = False
                    RadioButton小屋裏ライン.Enabled = False
                    RadioButtonバルライン.Enabled = False
                    RadioButton床面積ライン.Checked = True
                End If

                If WorkSentakuSyile = 13 And Check布基礎概算.Checked = True Then
                    Group小屋太陽Ｐ.Visible = True
                End If

                ' Copying everything to the upper floor is disabled when Kaidate is 0, and also
                ' for the PTypeChk values 1, 2789100 and 1986250000. Any other PTypeChk with a
                ' nonzero Kaidate enables it.
                If Kaidate = 0 Then
                    全床壁柱上階複写ToolStripMenuItem.Enabled = False
                Else
                    If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
                        全床壁柱上階複写ToolStripMenuItem.Enabled = False
                    Else
                        全床壁柱上階複写ToolStripMenuItem.Enabled = True
                    End If
                End If


            Case 17  '●　２階ボタンから、進んだ場合
                If DXF_HyojiChk = True Then
                    ritumen_bord.Visible = False

                    RadioButton梁入力.Checked = True
                    RadioButton床入力.Checked = True
                End If

                Kaisu = 2
                概要設定１()
                Cursor.Current = Cursors.WaitCursor

                ToolStrip２階.Checked = True
                ToolStrip２階.Image = My.Resources.K2f2

                JikuHyoji = 0
                DfJiku = 0
                Kaisu = 2

                RadioButton下階.Enabled = True
                ' For floor 2, the upper-floor reference follows Kaidate. The value 2 enables it,
                ' 1 disables it, and any other value leaves it as it was.
                If Kaidate = 2 Then
                    RadioButton上階.Enabled = True
                End If
                If Kaidate = 1 Then
                    RadioButton上階.Enabled = False
                End If

                If WorkSentakuSyile = 12 Then
                    RadioButton床面積ライン.Enabled = True
                    RadioButton屋根ライン.Enabled = True
                    RadioButton小屋裏ライン.Enabled = True
                    RadioButtonバルライン.Enabled = True
                    RadioButton床面積ライン.Checked = True
                End If
                If WorkSentakuSyile = 13 Then
                    Group小屋太陽Ｐ.Visible = False
                End If

                ' Kaidate 1 here, like Kaidate 0 for floor 1, is taken as meaning no floor above
                ' the one being opened, so the copy-upward item is disabled.
                If Kaidate = 1 Then
                    全床壁柱上階複写ToolStripMenuItem.Enabled = False
                Else
                    If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
                        全床壁柱上階複写ToolStripMenuItem.Enabled = False
                    Else
                        全床壁柱上階複写ToolStripMenuItem.Enabled = True
                    End If
                End If


            Case 18  '●　３階ボタンから、進んだ場合  
                If DXF_HyojiChk = True Then
                    ritumen_bord.Visible = False
                    RadioButton梁入力.Checked = True
                    RadioButton床入力.Checked = True
                End If

                ' Floor 3 always disables the upper-floor reference and the copy-upward item,
                ' whatever Kaidate holds.
                Kaisu = 3
                概要設定１()
                Cursor.Current = Cursors.WaitCursor

                ToolStrip３階.Checked = True
                ToolStrip３階.Image = My.Resources.K3f2

                JikuHyoji = 0
                DfJiku = 0
                Kaisu = 3
                RadioButton下階.Enabled = True
                RadioButton上階.Enabled = False
                If WorkSentakuSyile = 12 Then
                    RadioButton床面積ライン.Enabled = True
                    RadioButton屋根ライン.Enabled = True
                    RadioButton小屋裏ライン.Enabled = True
                    RadioButtonバルライン.Enabled = True
                    RadioButton床面積ライン.Checked = True
                End If

                If WorkSentakuSyile = 13 Then
                    Group小屋太陽Ｐ.Visible = False
                End If

                全床壁柱上階複写ToolStripMenuItem.Enabled = False


            ' The roof view (Kaisu 4) does not reach the second Select Case, so it repeats here
            ' the finishing steps that the floor views share: enabling panels, menus, zoom and
            ' scroll, redrawing, and restoring the status bar.
            Case 25   '●　Ｒ（屋根）階ボタンから、進んだ場合
                If DXF_HyojiChk = True Then
                    ritumen_bord.Visible = False

                    RadioButton梁入力.Checked = True
                    RadioButton床入力.Checked = True
                End If

                Kaisu = 4
                概要設定１()
                ToolStripＲ階.Checked = True
                ToolStripＲ階.Image = My.Resources.KRf3

                JikuHyoji = 0
                Kaisu = 4

                ' The roof is entered only by drawing lines, so every wall, column, beam, floor,
                ' room and grid-line input mode is disabled. Only the roof and attic lines stay
                ' enabled.
                RadioButton床入力.Enabled = False
                RadioButton壁入力.Enabled = False
                RadioButton柱入力.Enabled = False
                RadioButton梁入力.Enabled = False

                RadioButton小屋裏物置.Enabled = False
                RadioButton部屋線消去.Enabled = False
                RadioButton通り芯入力.Enabled = False
                RadioButton床面積入力.Enabled = False
                RadioButtonバルコニー.Enabled = False
                RadioButton準耐力壁.Enabled = False
                RadioButton床剛性.Enabled = False
                RadioButton耐力壁線.Enabled = False
                RadioButton壁長ライン.Enabled = False

                Panel上下階枠.Visible = True
                RadioButton上階.Enabled = False
                RadioButton床面積ライン.Enabled = False

                RadioButtonバルライン.Enabled = False
                RadioButton小屋裏ライン.Enabled = True
                RadioButton屋根ライン.Enabled = True

                ' 面積ライン is checked first and 屋根ライン second, so the roof line ends up as the active
                ' line type.
                RadioButton面積ライン.Checked = True
                RadioButton屋根ライン.Checked = True

                DXF_HyojiChk = False

                編集ToolStripMenuItem.Enabled = True
                通り芯編集ToolStripMenuItem.Enabled = True
                表示ToolStripMenuItem.Enabled = True
                印刷ToolStripMenuItem.Enabled = True

                Panel座標面積.Visible = True
                sub_bord.Visible = False
                ShigutiMainBord.Visible = False
                ritumen_bord.Visible = False

                Button接合金物一覧.Visible = False

                System.Windows.Forms.Application.DoEvents()
                Panel入力状態.Enabled = True
                ' The grid-division panel and the floor-frame panel are enabled again only when
                ' their own modes (grid snapping, wall input) are active. Otherwise they stay
                ' disabled from earlier views.
                If RadioButtonグリッド.Checked = True Then
                    Panelグリッド分割.Enabled = True
                End If
                If RadioButton壁入力.Checked = True Then
                    Panel上下階枠.Enabled = True
                End If
                ' A 100 ms pause between two DoEvents calls gives the enabled panels time to
                ' repaint before the board is redrawn.
                System.Threading.Thread.Sleep(100)
                System.Windows.Forms.Application.DoEvents()

                GroupBox3.Visible = False
                TabControl1.Visible = False
                StatusStrip1.Visible = True

                ToolStrip計算結果.Enabled = False
                ToolStripＸ方向軸組.Enabled = False
                ToolStripＹ方向軸組.Enabled = False
                ToolStrip斜め軸組.Enabled = False
                ToolStrip保存.Enabled = True
                ToolStrip印刷.Enabled = True
                ToolStrip再表示.Enabled = True

                ToolStrip標準.Enabled = True
                ToolStrip拡大１.Enabled = True
                ToolStrip縮小.Enabled = True
                ToolStrip拡大２.Enabled = True
                ToolStrip上移動.Enabled = True
                ToolStrip下移動.Enabled = True
                ToolStrip左移動.Enabled = True
                ToolStrip右移動.Enabled = True

                バックＤＡＴＡ読込ToolStripMenuItem.Enabled = True
                接合金物再計算ToolStripMenuItem.Enabled = True
                壁重複整理ToolStripMenuItem.Enabled = True
                部屋整理ToolStripMenuItem.Enabled = True

                ToolStrip保存.Enabled = True
                上書き保存ToolStripMenuItem.Enabled = True
                名前を付けて保存ToolStripMenuItem.Enabled = True

                ＤＸＦ出力ToolStripMenuItem.Enabled = True
                倒壊解析用ToolStripMenuItem.Enabled = True
                ' The wall display routines run only for whichever display menu items are checked.
                ' KabeSiyo2 runs for standard walls and KabeSiyo1 for diagonal walls, and both can
                ' run.
                If 標準壁表示ToolStripMenuItem.Checked = True Then
                    KabeSiyo2()
                End If
                If 斜め壁表示ToolStripMenuItem.Checked = True Then
                    KabeSiyo1()
                End If
                Panel筋かい表.Visible = False

                If RadioButton通り芯入力.Checked = True And GentenHyoChk = True Then
                    Group原点.Visible = True
                    GentenHyoChk = False
                End If

                main_bord.Visible = True

                GamenHyojiChk = False
                IdoHyojiChk = False

                GamenSaihyoji()
                GroupBox1.Visible = True
                GroupBox2.Visible = True
                Cursor.Current = Cursors.Default

                main_bord.Focus()

                ' The snap label follows PointStyle. Style 3 also names the chosen grid division,
                ' 2, 3, 4 or 6. A PointStyle outside 0 to 6 leaves the label unchanged.
                Select Case PointStyle
                    Case 3
                        If RadioButton２分割.Checked = True Then
                            ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ2分割"
                        ElseIf RadioButton３分割.Checked = True Then
                            ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ3分割"
                        ElseIf RadioButton４分割.Checked = True Then
                            ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ4分割"
                        ElseIf RadioButton６分割.Checked = True Then
                            ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ6分割"
                        End If
                    Case 0
                        ToolStripStatusLabel4.Text = "フリー"
                    Case 1
                        ToolStripStatusLabel4.Text = "端点"
                    Case 2
                        ToolStripStatusLabel4.Text = "交点"
                    Case 5
                        ToolStripStatusLabel4.Text = "線上点"
                    Case 6
                        ToolStripStatusLabel4.Text = "直角点"
                    Case 4
                        ToolStripStatusLabel4.Text = "中点"
                End Select
                ' Status text saved on entering a framing view is put back once and then cleared,
                ' so it is restored only one time.
                If StatusLabelSet1 = "" Then
                Else
                    ToolStripStatusLabel1.Text = StatusLabelSet1
                    ToolStripStatusLabel2.Text = StatusLabelSet2
                    ToolStripStatusLabel3.Text = StatusLabelSet3
                    StatusLabelSet1 = ""
                    StatusLabelSet2 = ""
                    StatusLabelSet3 = ""
                End If
                ' In work mode 5, Y direction is checked first and then X, so X ends up selected
                ' and its change handling has run.
                If WorkSentakuSyile = 5 Then
                    RadioButtonＹ方向.Checked = True
                    RadioButtonＸ方向.Checked = True
                End If

                If WorkSentakuSyile = 13 Then
                    Group小屋太陽Ｐ.Visible = False
                End If


            Case 19  '●　計算結果ボタンが押された時

                ' The results view first closes the reference form and turns off origin moves,
                ' two-point data moves and back-data loading.
                If Sankozu = 100 And SankoFormChk Then
                    SankozuSansyo.Close()
                End If
                KabeSenyoChk = False

                原点移動ToolStripMenuItem.Enabled = False
                データ２点移動ToolStripMenuItem.Enabled = False
                バックＤＡＴＡ読込ToolStripMenuItem.Enabled = False

                ToolStrip計算結果.Checked = True
                ToolStrip計算結果.Image = My.Resources.keisan02

                ' With HozonCHK set and PTypeChk 1, results are refused. The floor button for
                ' Kaisu is checked again, because the top section cleared it.
                If HozonCHK = True And PTypeChk = 1 Then
                    MessageBox.Show("体験版で、入力内容が変化したので、" & vbCr &
                                    "表示を制限します。", "注意",
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ToolStrip計算結果.Checked = False
                    ToolStrip計算結果.Image = My.Resources.keisan01

                    If Kaisu = 1 Then
                        ToolStrip１階.Checked = True
                        ToolStrip１階.Image = My.Resources.K1f2
                    ElseIf Kaisu = 2 Then
                        ToolStrip２階.Checked = True
                        ToolStrip２階.Image = My.Resources.K2f2
                    ElseIf Kaisu = 3 Then
                        ToolStrip３階.Checked = True
                        ToolStrip３階.Image = My.Resources.K3f2
                    ElseIf Kaisu = 4 Then
                        ToolStripＲ階.Checked = True
                        ToolStripＲ階.Image = My.Resources.KRf3
                    End If
                    Exit Sub

                ElseIf (HozonCHK = True And (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000)) _
                    And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) Then
                    MessageBox.Show("一般壁量計算版で、性能表示計算選択し入力内容が変化したので、" & vbCr &
                                    "表示を制限します。", "注意",
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ToolStrip計算結果.Checked = False
                    ToolStrip計算結果.Image = My.Resources.keisan01

                    If Kaisu = 1 Then
                        ToolStrip１階.Checked = True
                        ToolStrip１階.Image = My.Resources.K1f2
                    ElseIf Kaisu = 2 Then
                        ToolStrip２階.Checked = True
                        ToolStrip２階.Image = My.Resources.K2f2
                    ElseIf Kaisu = 3 Then
                        ToolStrip３階.Checked = True
                        ToolStrip３階.Image = My.Resources.K3f2
                    ElseIf Kaisu = 4 Then
                        ToolStripＲ階.Checked = True
                        ToolStripＲ階.Image = My.Resources.KRf3
                    End If
                    Exit Sub

                ElseIf sttvwxy = HozonCHK Then

                    If KekkaFormChk = 0 Then
                        ' This refuses results when TaiSinTokyu is above 1, TasetuTiku is 2 and
                        ' YaneSyurui is not 2, then checks the current floor's button again.
                        If TaiSinTokyu > 1 And TasetuTiku = 2 And YaneSyurui <> 2 Then ' 多雪地区・２等級 型
                            MessageBox.Show("性能表示計算で、耐震等級が２以上で" & vbCr &
                                            "「多雪地区」を選択されていますが、" & vbCr &
                                            "一般計算の概要では、「多雪内地区建物」" & vbCr &
                                            "が選択されていません。" & vbCr & vbCr &
                                            "整合されていないので、表示を制限します。", "注意",
                                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            ToolStrip計算結果.Checked = False
                            ToolStrip計算結果.Image = My.Resources.keisan01

                            If Kaisu = 1 Then
                                ToolStrip１階.Checked = True
                                ToolStrip１階.Image = My.Resources.K1f2
                            ElseIf Kaisu = 2 Then
                                ToolStrip２階.Checked = True
                                ToolStrip２階.Image = My.Resources.K2f2
                            ElseIf Kaisu = 3 Then
                                ToolStrip３階.Checked = True
                                ToolStrip３階.Image = My.Resources.K3f2
                            ElseIf Kaisu = 4 Then
                                ToolStripＲ階.Checked = True
                                ToolStripＲ階.Image = My.Resources.KRf3
                            End If
                            Exit Sub
                        End If

                        If stuvwxy <> HozonCHK Then
                            Exit Sub
                        End If

                        ' With no drawn lines (LineCount 0), the view quietly returns to the
                        ' current floor's button and shows no message.
                        If LineCount = 0 Then
                            ToolStrip計算結果.Checked = False
                            ToolStrip計算結果.Image = My.Resources.keisan01
                            Select Case Kaisu
                                Case 1
                                    ToolStrip１階.Checked = True
                                    ToolStrip１階.Image = My.Resources.K1f2
                                Case 2
                                    ToolStrip２階.Checked = True
                                    ToolStrip２階.Image = My.Resources.K2f2
                                Case 3
                                    ToolStrip３階.Checked = True
                                    ToolStrip３階.Image = My.Resources.K3f2
                                Case 4
                                    ToolStripＲ階.Checked = True
                                    ToolStripＲ階.Image = My.Resources.KRf3
                            End Select
                            Exit Sub
                        End If

                        If stuvxxy <> HozonCHK Then
                            Exit Sub
                        End If

                        ' Each type-4 CAD line runs from (CadData 1, 2) to (CadData 3, 4). A line
                        ' counts as nearly straight when its X or Y difference is nonzero and at
                        ' most 100. For example, (0,0)-(50,3000) has an X difference of 50 and is
                        ' flagged, while (0,0)-(0,3000) is not. The first flagged line jumps to
                        ' one informational message, and the loop does not go on.
                        For i = 1 To LineCount

                            If CadData(i, 0) = 4 Then
                                If Math.Abs(CadData(i, 1) - CadData(i, 3)) <> 0 And
                                    Math.Abs(CadData(i, 1) - CadData(i, 3)) <= 100 Then
                                    GoTo stuvwxy
                                End If
                                If Math.Abs(CadData(i, 2) - CadData(i, 4)) <> 0 And
                                   Math.Abs(CadData(i, 2) - CadData(i, 4)) <= 100 Then
                                    GoTo stuvwxy
                                End If
                            End If

                        Next
                        GoTo stuwwxy
stuvwxy:
                        If stuwwxy <> HozonCHK Then
                            Exit Sub
                        End If
                        MessageBox.Show("水平または垂直ではなく、誤差１００ｍｍ未満の" & vbCr &
                                       "斜め壁が存在しています。" & vbCr & vbCr &
                                       "入力ミスではないでしょうか？" & vbCr & vbCr &
                                       "「壁入力」時に、「表示」「斜め壁表示」で確認" & vbCr &
                                       "できます。", "斜め壁有無",
                                       MessageBoxButtons.OK, MessageBoxIcon.Information)

' Both the flagged and the unflagged paths meet here, so TatemonogaiDataChk and the calculation
' run whether or not the message was shown.
stuwwxy:

                        TatemonogaiDataChk()

                        If stuuwxy <> HozonCHK Then
                            Exit Sub
                        End If

                        ProgressBar進捗.Minimum = 0
                        ProgressBar進捗.Maximum = 100

                        If stuvvxy <> HozonCHK Then
                            Exit Sub
                        End If

                        ' The progress panel shows 0 to 100 in fixed steps after each stage:
                        ' tidying data 10, floor area 20, wall quantity 30, semi-bearing walls 50,
                        ' balconies 60, attic 70, individual areas 80, finished 100.
                        ProgressBar進捗.Value = 0
                        Label進捗.Text = "計算結果準備中"
                        Panel進捗.Visible = True

                        DataSeiri()
                        ProgressBar進捗.Value = 10
                        YukaMensekiSantei()
                        ProgressBar進捗.Value = 20

                        KabeRyoSantei()
                        ProgressBar進捗.Value = 30

                        JUNKabeRyoSantei()
                        ProgressBar進捗.Value = 50
                        ' The wall-quantity labels show the current floor's sums chosen by work
                        ' mode. Mode 1 shows the X and Y wall quantities, 0 floor area, 6 attic
                        ' area, 9 the performance X and Y sums, and 10 the performance semi-floor
                        ' area. Other modes keep the old text. Format "0.00" turns 12.3456 into
                        ' "12.35".
                        If WorkSentakuSyile = 1 Then
                            Label壁量Ｘ.Text = Format(SumKabeRyoX1(Kaisu), "0.00")
                            Label壁量Ｙ.Text = Format(SumKabeRyoY1(Kaisu), "0.00")
                        ElseIf WorkSentakuSyile = 0 Then
                            Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")
                        ElseIf WorkSentakuSyile = 6 Then
                            Label壁量Ｘ.Text = Format(KoyauraMenseki(Kaisu), "0.00")
                        ElseIf WorkSentakuSyile = 9 Then
                            Label壁量Ｘ.Text = Format(Seino_SumKabeRyoX(Kaisu), "0.00")
                            Label壁量Ｙ.Text = Format(Seino_SumKabeRyoY(Kaisu), "0.00")
                        ElseIf WorkSentakuSyile = 10 Then
                            Label壁量Ｘ.Text = Format(Seino_JUNYukaMenseki(Kaisu), "0.00")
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
                        System.Windows.Forms.Application.DoEvents()

                        Panel入力状態.Enabled = False
                        GroupBox1.Enabled = False
                        GroupBox2.Enabled = False
                        Panel上下階枠.Enabled = False
                        Button接合金物一覧.Enabled = False
                        ToolStrip1.Enabled = False
                        Panel座標面積.Enabled = False
                        main_bord.Enabled = False
                        TabControl1.Enabled = False

                        JusokuBalconyMenseki()
                        JusokuBal3Menseki()
                        ProgressBar進捗.Value = 60
                        JusokuKoyauraMenseki()
                        ProgressBar進捗.Value = 70
                        JusokuKAIBETUMenseki()
                        ProgressBar進捗.Value = 80

                        ' A floor with more than 60 rooms gets a warning for each floor concerned,
                        ' but the calculation still goes on.
                        If YukaMaisu(1) > 60 Then
                            MessageBox.Show("１階の部屋数が、<" & YukaMaisu(1) & "> で 60 を超えました。" & vbCr &
                                            "" & vbCr &
                                            "計算できても、印刷できませんので、減らしてください。", "注意",
                                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        If YukaMaisu(2) > 60 Then
                            MessageBox.Show("２階の部屋数が、<" & YukaMaisu(2) & "> で 60 を超えました。" & vbCr &
                                            "" & vbCr &
                                            "計算できても、印刷できませんので、減らしてください。", "注意",
                                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        If YukaMaisu(3) > 60 Then
                            MessageBox.Show("３階の部屋数が、<" & YukaMaisu(3) & "> で 60 を超えました。" & vbCr &
                                            "" & vbCr &
                                            "計算できても、印刷できませんので、減らしてください。", "注意",
                                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If

                        ' The checks for braces on walls under 900 mm run in all three directions,
                        ' and the direct-below ratios for walls and columns are computed, before
                        ' the results form opens.
                        Sujikai900MimanX()
                        Sujikai900MimanY()
                        Sujikai900MimanN()

                        TyokkaRitu()
                        TyokkaHasiraRitu()

                        ProgressBar進捗.Value = 100
                        Panel進捗.Visible = False

                        ' When PTypeChk is not 1 and any of the three Ka5HspCk executables sits in
                        ' the startup folder, the first line of ka5work.DAT in TempPath chooses
                        ' which process name to look for. The third line is a date that must fall
                        ' within one day of Datechk. If a matching process is found, PTypeChk is
                        ' set for that edition, or the form closes when the date is too far off.
                        ' If none is found, or the file or its text does not match, PTypeChk
                        ' becomes 1.
                        If PTypeChk <> 1 Then
                            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", _
                                    vbNormal) <> "" _
                                    Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", _
                                    vbNormal) <> "" _
                                    Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", _
                                    vbNormal) <> "" Then

                                If Dir(TempPath & "ka5work.DAT", vbNormal) <> "" Then

                                    fileNO = FreeFile()
                                    ' The file is read as three lines in order: an edition text,
                                    ' the USBID, and a date that is converted to Date when
                                    ' assigned to XX3. The file is closed before any process is
                                    ' checked.
                                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                                    Dim XX As String
                                    Dim XX3 As Date

                                    XX = LineInput(fileNO)
                                    USBID = LineInput(fileNO)
                                    XX3 = LineInput(fileNO)
                                    FileClose(fileNO)

                                    If XX = "一般壁量計算" Then
                                        ' The first process named Ka5HspCk1 decides the outcome,
                                        ' and GoTo JSENN2 skips the fallback assignment of 1 that
                                        ' follows the loop.
                                        For Each p As Process In System.Diagnostics.Process.GetProcesses()

                                            If p.ProcessName = "Ka5HspCk1" Then
                                                If Math.Abs(DateDiff("d", Datechk, XX3)) < 1 Then
                                                    PTypeChk = 2789100
                                                Else
                                                    Me.Close()
                                                End If
                                                GoTo JSENN2
                                            End If

                                        Next p
                                        PTypeChk = 1
JSENN2:

                                    ElseIf XX = "一般壁量計算Pro" Then
                                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                                            If p.ProcessName = "Ka5HspCk3" Then
                                                If Math.Abs(DateDiff("d", Datechk, XX3)) < 1 Then
                                                    PTypeChk = 2789200
                                                Else
                                                    Me.Close()
                                                End If
                                                GoTo JSENN3
                                            End If
                                        Next
                                        PTypeChk = 1
JSENN3:

                                    ElseIf XX = "性能表示計算" Then
                                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                                            If p.ProcessName = "Ka5HspCk2" Then
                                                If Math.Abs(DateDiff("d", Datechk, XX3)) < 1 Then
                                                    PTypeChk = 3780268
                                                Else
                                                    Me.Close()
                                                End If
                                                GoTo JSENN4
                                            End If
                                        Next
                                        PTypeChk = 1
JSENN4:

                                    Else
                                        PTypeChk = 1
                                    End If
                                Else
                                    PTypeChk = 1
                                End If
                            Else
                                ' Without the helper executables, the stored setting is
                                ' Base64-decoded as UTF-8 text, unless it is empty. Several
                                ' registry-based values are then collected before PasswordCHK20
                                ' runs.
                                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                                If PASSWORD1 = "" Then
                                Else
                                    Dim b As Byte() = System.Convert.FromBase64String(PASSWORD1)
                                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)
                                End If

                                Dim X As String
                                ' Each of Ktsc01 to Ktsc04 adds only its middle two characters,
                                ' and only when it is exactly four characters long. So "A12B" adds
                                ' "12", and a three-character value adds nothing.
                                Time_PASSWORD1(0) = ""
                                X = GetSetting("CyveVan", "Settei", "Ktsc01")
                                If Len(X) = 4 Then
                                    Time_PASSWORD1(0) = Mid(X, 2, 2)
                                End If
                                X = GetSetting("CyveVan", "Settei", "Ktsc02")
                                If Len(X) = 4 Then
                                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(X, 2, 2)
                                End If
                                X = GetSetting("CyveVan", "Settei", "Ktsc03")
                                If Len(X) = 4 Then
                                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(X, 2, 2)
                                End If
                                X = GetSetting("CyveVan", "Settei", "Ktsc04")
                                If Len(X) = 4 Then
                                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(X, 2, 2)
                                End If

                                Time_PASSWORD1(3) = ""
                                ' When the abhKbPw subkey is missing, Time_PASSWORD1(2) and (3)
                                ' stay empty. Otherwise (3) takes the middle two characters of
                                ' ProNo01 to ProNo04, and (2) joins ProNo08, ProNo09 and ProNo10
                                ' with hyphens.
                                Dim reg1 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                                reg1 = reg1.OpenSubKey(abhKbPw)
                                Time_PASSWORD1(2) = ""
                                If reg1 Is Nothing Then
                                Else
                                    X = reg1.GetValue("ProNo01")
                                    If Len(X) = 4 Then
                                        Time_PASSWORD1(3) = Mid(X, 2, 2)
                                    End If
                                    X = reg1.GetValue("ProNo02")
                                    If Len(X) = 4 Then
                                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(X, 2, 2)
                                    End If
                                    X = reg1.GetValue("ProNo03")
                                    If Len(X) = 4 Then
                                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(X, 2, 2)
                                    End If
                                    X = reg1.GetValue("ProNo04")
                                    If Len(X) = 4 Then
                                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(X, 2, 2)
                                    End If
                                    Time_PASSWORD1(2) = reg1.GetValue("ProNo08")
                                    X = reg1.GetValue("ProNo09")
                                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & X
                                    X = reg1.GetValue("ProNo10")
                                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & X
                                End If

                                ' PTypeChk is reset to 1 before PasswordCHK20 runs, and it is
                                ' never called when PASSWORD1 is empty. If PTypeChk is still 1
                                ' afterward, the form is closed.
                                PTypeChk = 1
                                If PASSWORD1 <> "" Then
                                    PasswordCHK20()
                                End If
                                If PTypeChk = 1 Then
                                    Me.Close()
                                End If
                            End If
                        End If

                        keisan_kekka.Show()

                    ElseIf KekkaFormChk = 1 Then

                        ' The second results form applies the same grade limit as the earlier
                        ' check: with HozonCHK set, one of the four listed PTypeChk values and
                        ' either grade above 1, it warns, restores the current floor's button and
                        ' exits.
                        If ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986350000 Or PTypeChk = 1986250000) And HozonCHK = True) And
                            (TaiSinTokyu > 1 Or TaiHuTokyu > 1) Then
                            MessageBox.Show("ユーザー登録内容より、性能表示等級２・３は、表示できません。" & vbCr & vbCr &
                                                "性能表示計算で、「等級１」を選択してください。", "確認",
                                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            ToolStrip計算結果.Checked = False
                            ToolStrip計算結果.Image = My.Resources.keisan01

                            If Kaisu = 1 Then
                                ToolStrip１階.Checked = True
                                ToolStrip１階.Image = My.Resources.K1f2
                            ElseIf Kaisu = 2 Then
                                ToolStrip２階.Checked = True
                                ToolStrip２階.Image = My.Resources.K2f2
                            ElseIf Kaisu = 3 Then
                                ToolStrip３階.Checked = True
                                ToolStrip３階.Image = My.Resources.K3f2
                            ElseIf Kaisu = 4 Then
                                ToolStripＲ階.Checked = True
                                ToolStripＲ階.Image = My.Resources.KRf3
                            End If
                            Exit Sub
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
                        System.Windows.Forms.Application.DoEvents()

                        Panel入力状態.Enabled = False
                        GroupBox1.Enabled = False
                        GroupBox2.Enabled = False
                        Panel上下階枠.Enabled = False
                        Button接合金物一覧.Enabled = False
                        ToolStrip1.Enabled = False
                        Panel座標面積.Enabled = False
                        main_bord.Enabled = False
                        System.Windows.Forms.Application.DoEvents()

                        ' TairyokuKabekaisu takes the current floor before Seino_TorisinChk runs.
                        ' 通し柱胴差 runs only when a grade is above 1 and Kaidate is 1.
                        TairyokuKabekaisu = Kaisu
                        Seino_TorisinChk()

                        If (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And Kaidate = 1 Then
                            通し柱胴差()
                        End If

                        Seino_YukaMensekiSantei()

                        ' This runs the same edition check as the first results form before
                        ' SetugoKekka opens, calling PasswordCHK21 instead of PasswordCHK20.
                        If PTypeChk <> 1 Then
                            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", _
                                vbNormal) <> "" _
                                Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", _
                                vbNormal) <> "" _
                                Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", _
                                vbNormal) <> "" Then

                                If Dir(TempPath & "ka5work.DAT", vbNormal) <> "" Then

                                    fileNO = FreeFile()
                                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                                    Dim XX As String
                                    Dim XX3 As Date

                                    XX = LineInput(fileNO)
                                    USBID = LineInput(fileNO)
                                    XX3 = LineInput(fileNO)
                                    FileClose(fileNO)

                                    If XX = "一般壁量計算" Then
                                        For Each p As Process In System.Diagnostics.Process.GetProcesses()

                                            If p.ProcessName = "Ka5HspCk1" Then
                                                If Math.Abs(DateDiff("d", Datechk, XX3)) < 1 Then
                                                    PTypeChk = 2789100
                                                Else
                                                    Me.Close()
                                                End If
                                                GoTo JSENN5
                                            End If

                                        Next p
                                        PTypeChk = 1
JSENN5:

                                    ElseIf XX = "一般壁量計算Pro" Then
                                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                                            If p.ProcessName = "Ka5HspCk3" Then
                                                If Math.Abs(DateDiff("d", Datechk, XX3)) < 1 Then
                                                    PTypeChk = 2789200
                                                Else
                                                    Me.Close()
                                                End If
                                                GoTo JSENN6
                                            End If
                                        Next
                                        PTypeChk = 1
JSENN6:

                                    ElseIf XX = "性能表示計算" Then
                                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                                            If p.ProcessName = "Ka5HspCk2" Then
                                                If Math.Abs(DateDiff("d", Datechk, XX3)) < 1 Then
                                                    PTypeChk = 3780268
                                                Else
                                                    Me.Close()
                                                End If
                                                GoTo JSENN7
                                            End If
                                        Next
                                        PTypeChk = 1
JSENN7:

                                    Else
                                        PTypeChk = 1
                                    End If
                                Else
                                    PTypeChk = 1
                                End If
                            Else
                                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                                If PASSWORD1 = "" Then
                                Else
                                    Dim b As Byte() = System.Convert.FromBase64String(PASSWORD1)
                                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)
                                End If

                                Dim X As String

                                Time_PASSWORD1(0) = ""
                                X = GetSetting("CyveVan", "Settei", "Ktsc01")
                                If Len(X) = 4 Then
                                    Time_PASSWORD1(0) = Mid(X, 2, 2)
                                End If
                                X = GetSetting("CyveVan", "Settei", "Ktsc02")
                                If Len(X) = 4 Then
                                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(X, 2, 2)
                                End If
                                X = GetSetting("CyveVan", "Settei", "Ktsc03")
                                If Len(X) = 4 Then
                                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(X, 2, 2)
                                End If
                                X = GetSetting("CyveVan", "Settei", "Ktsc04")
                                If Len(X) = 4 Then
                                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(X, 2, 2)
                                End If

                                Time_PASSWORD1(3) = ""
                                Dim reg2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                                reg2 = reg2.OpenSubKey(abhKbPw)
                                Time_PASSWORD1(2) = ""
                                If reg2 Is Nothing Then
                                Else
                                    X = reg2.GetValue("ProNo01")
                                    If Len(X) = 4 Then
                                        Time_PASSWORD1(3) = Mid(X, 2, 2)
                                    End If
                                    X = reg2.GetValue("ProNo02")
                                    If Len(X) = 4 Then
                                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(X, 2, 2)
                                    End If
                                    X = reg2.GetValue("ProNo03")
                                    If Len(X) = 4 Then
                                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(X, 2, 2)
                                    End If
                                    X = reg2.GetValue("ProNo04")
                                    If Len(X) = 4 Then
                                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(X, 2, 2)
                                    End If
                                    Time_PASSWORD1(2) = reg2.GetValue("ProNo08")
                                    X = reg2.GetValue("ProNo09")
                                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & X
                                    X = reg2.GetValue("ProNo10")
                                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & X
                                End If


                                PTypeChk = 1
                                If PASSWORD1 <> "" Then
                                    PasswordCHK21()
                                End If
                                If PTypeChk = 1 Then
                                    Me.Close()
                                End If
                            End If
                            ' PTypeChk is tested again after the whole edition check, so a value
                            ' of 1 from any of its branches closes the form before
                            ' SetugoKekka.Show.
                            If PTypeChk = 1 Then
                                Me.Close()
                            End If
                        End If
                        SetugoKekka.Show()
                    End If


                End If

            Case 20 ' ●　Ｘ軸組ボタンから、進んだ場合

                    ' With drawn lines, frame-wall construction ends the click at once. Otherwise
                    ' YTori becomes the smallest column-9 value among grid lines whose column 0 is
                    ' 2 and column 7 is 2. For example, 5 and then 2 give 2. A positive result
                    ' goes on to the X framing view.
                    If LineCount <> 0 Then
                        If Check枠組壁工法.Checked = True Then
                            Exit Sub
                        End If

                        YTori = 0
                        For i = 1 To SinCount
                            If SinData(i, 0) = 2 And SinData(i, 7) = 2 Then
                                If YTori = 0 Then
                                    YTori = SinData(i, 9)
                                ElseIf YTori > SinData(i, 9) Then
                                    YTori = SinData(i, 9)
                                End If
                            End If
                        Next
                        If YTori > 0 Then
                            GoTo JSENN337
                        Else
                            MessageBox.Show("通り芯が、入力されていません。", "確認",
                                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                        End If
                    End If

                    ' This path is reached when there is no data or no grid line. It checks again
                    ' the button of the view in effect before the click: DfJiku 0 is the current
                    ' floor, 2 is Y framing and 3 is diagonal. DfJiku 1 simply exits.
                    If DfJiku = 0 Then
                        JikuHyoji = 0
                        Select Case Kaisu
                            Case 1
                                ToolStrip１階.Checked = True
                                ToolStrip１階.Image = My.Resources.K1f2
                            Case 2
                                ToolStrip２階.Checked = True
                                ToolStrip２階.Image = My.Resources.K2f2
                            Case 3
                                ToolStrip３階.Checked = True
                                ToolStrip３階.Image = My.Resources.K3f2
                            Case 4
                                ToolStripＲ階.Checked = True
                                ToolStripＲ階.Image = My.Resources.KRf3
                        End Select
                        Exit Sub
                    ElseIf DfJiku = 2 Then
                        ToolStripＹ方向軸組.Checked = True
                        Exit Sub
                    ElseIf DfJiku = 3 Then
                        ToolStrip斜め軸組.Checked = True
                        Exit Sub
                    End If
                    Exit Sub
JSENN337:
                    ' Sujikai900MimanX sets one flag per floor, and each set flag brings up its
                    ' own warning. The X framing view then opens regardless.
                    Sujikai900MimanX()
                    If Sujikai900MimanChkX1 = True Then
                        MessageBox.Show("Ｘ方向１階で" & vbCr & _
                                        "900mm未満の壁に、筋かいがあります。" & vbCr & _
                                        "その壁を耐力壁として評価している場合は、" & vbCr & _
                                        "修正が必要です。" & vbCr, "筋かい壁長さの確認",
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    If Sujikai900MimanChkX2 = True Then
                        MessageBox.Show("Ｘ方向２階で" & vbCr &
                                        "900mm未満の壁に、筋かいがあります。" & vbCr &
                                        "その壁を耐力壁として評価している場合は、" & vbCr &
                                        "修正が必要です。" & vbCr, "筋かい壁長さの確認",
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    If Sujikai900MimanChkX3 = True Then
                        MessageBox.Show("Ｘ方向３階で" & vbCr &
                                       "900mm未満の壁に、筋かいがあります。" & vbCr &
                                       "その壁を耐力壁として評価している場合は、" & vbCr &
                                       "修正が必要です。" & vbCr, "筋かい壁長さの確認",
                                       MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                    Cursor.Current = Cursors.WaitCursor

                    ToolStripＸ方向軸組.Checked = True
                    ToolStripＸ方向軸組.Image = My.Resources.Xjiku2

                    ' DfJiku remembers X framing as the view that later refused clicks return to,
                    ' and JikuHyoji 1 selects X framing for drawing.
                    DfJiku = 1
                    JikuHyoji = 1

                Case 21 ' ●　Ｙ軸組ボタンから、進んだ場合

                    ' The Y framing view uses grid lines whose column 0 is 1, rather than 2, and
                    ' takes the smallest positive column-9 value into XTori in the same way.
                    If LineCount <> 0 Then
                        If Check枠組壁工法.Checked = True Then
                            Exit Sub
                        End If
                        XTori = 0
                        For i = 1 To SinCount
                            If SinData(i, 0) = 1 And SinData(i, 7) = 2 Then
                                If XTori = 0 Then
                                    XTori = SinData(i, 9)
                                ElseIf XTori > SinData(i, 9) Then
                                    XTori = SinData(i, 9)
                                End If
                            End If
                        Next
                        If XTori > 0 Then
                            GoTo JSENN338
                        Else
                            MessageBox.Show("通り芯が、入力されていません。", "確認",
                                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If

                    ' When Y framing is refused, the view returns to the floor, to X framing
                    ' (DfJiku 1) or to diagonal framing (DfJiku 3). DfJiku 2 exits without
                    ' checking any button.
                    If DfJiku = 0 Then
                        JikuHyoji = 0
                        Select Case Kaisu
                            Case 1
                                ToolStrip１階.Checked = True
                                ToolStrip１階.Image = My.Resources.K1f2
                            Case 2
                                ToolStrip２階.Checked = True
                                ToolStrip２階.Image = My.Resources.K2f2
                            Case 3
                                ToolStrip３階.Checked = True
                                ToolStrip３階.Image = My.Resources.K3f2
                            Case 4
                                ToolStripＲ階.Checked = True
                                ToolStripＲ階.Image = My.Resources.KRf3
                        End Select
                        Exit Sub

                    ElseIf DfJiku = 1 Then
                        ToolStripＸ方向軸組.Checked = True
                        Exit Sub
                    ElseIf DfJiku = 3 Then
                        ToolStrip斜め軸組.Checked = True
                        Exit Sub
                    End If
                    Exit Sub
JSENN338:
                    Sujikai900MimanY()
                    If Sujikai900MimanChkY1 = True Then
                        MessageBox.Show("Ｙ方向１階で" & vbCr & _
                                        "900mm未満の壁に、筋かいがあります。" & vbCr & _
                                        "その壁を耐力壁として評価している場合は、" & vbCr & _
                                        "修正が必要です。" & vbCr, "筋かい壁長さの確認",
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    If Sujikai900MimanChkY2 = True Then
                        MessageBox.Show("Ｙ方向２階で" & vbCr &
                                        "900mm未満の壁に、筋かいがあります。" & vbCr &
                                        "その壁を耐力壁として評価している場合は、" & vbCr &
                                        "修正が必要です。" & vbCr, "筋かい壁長さの確認",
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    If Sujikai900MimanChkY3 = True Then
                        MessageBox.Show("Ｙ方向３階で" & vbCr &
                                        "900mm未満の壁に、筋かいがあります。" & vbCr &
                                        "その壁を耐力壁として評価している場合は、" & vbCr &
                                        "修正が必要です。" & vbCr, "筋かい壁長さの確認",
                                       MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                    Cursor.Current = Cursors.WaitCursor

                    ToolStripＹ方向軸組.Checked = True
                    ToolStripＹ方向軸組.Image = My.Resources.Yjiku2

                    ' DfJiku and JikuHyoji are both set to 2 only after the warnings, so a refused
                    ' click never changes the remembered view.
                    DfJiku = 2
                    JikuHyoji = 2

                Case 22 ' ●　斜め軸組ボタンから、進んだ場合

                    If LineCount <> 0 Then
                        If Check枠組壁工法.Checked = True Then
                            Exit Sub
                        End If

                        ' Diagonal framing needs at least one diagonal grid line. NTori is always
                        ' set to 1 here, with no search like the X and Y views have.
                        If NanameSinCount = 0 Then
                            MessageBox.Show("斜め軸芯が、入力されていません。", "確認",
                                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            NTori = 1
                            GoTo JSENN339
                        End If
                    End If

                    If DfJiku = 0 Then
                        JikuHyoji = 0
                        Select Case Kaisu
                            Case 1
                                ToolStrip１階.Checked = True
                                ToolStrip１階.Image = My.Resources.K1f2
                            Case 2
                                ToolStrip２階.Checked = True
                                ToolStrip２階.Image = My.Resources.K2f2
                            Case 3
                                ToolStrip３階.Checked = True
                                ToolStrip３階.Image = My.Resources.K3f2
                            Case 4
                                ToolStripＲ階.Checked = True
                                ToolStripＲ階.Image = My.Resources.KRf3
                        End Select
                        Exit Sub

                    ElseIf DfJiku = 1 Then
                        ToolStripＸ方向軸組.Checked = True
                        Exit Sub
                    ElseIf DfJiku = 2 Then
                        ToolStripＹ方向軸組.Checked = True
                        Exit Sub
                    End If
                    Exit Sub
JSENN339:
                    Sujikai900MimanN()
                    If Sujikai900MimanChkN1 = True Then
                        MessageBox.Show("斜め方向１階で" & vbCr &
                                        "900mm未満の壁に、筋かいがあります。" & vbCr &
                                        "その壁を耐力壁として評価している場合は、" & vbCr &
                                        "修正が必要です。" & vbCr, "筋かい壁長さの確認",
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    If Sujikai900MimanChkN2 = True Then
                        MessageBox.Show("斜め方向２階で" & vbCr &
                                        "900mm未満の壁に、筋かいがあります。" & vbCr &
                                        "その壁を耐力壁として評価している場合は、" & vbCr &
                                        "修正が必要です。" & vbCr, "筋かい壁長さの確認",
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    If Sujikai900MimanChkN3 = True Then
                        MessageBox.Show("斜め方向３階で" & vbCr & _
                                        "900mm未満の壁に、筋かいがあります。" & vbCr & _
                                        "その壁を耐力壁として評価している場合は、" & vbCr & _
                                        "修正が必要です。" & vbCr, "筋かい壁長さの確認",
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                    Cursor.Current = Cursors.WaitCursor
                    ToolStrip斜め軸組.Checked = True
                    ToolStrip斜め軸組.Image = My.Resources.Njiku2
                    ' DfJiku records diagonal as the framing view a later refused click returns to,
                    ' and JikuHyoji selects diagonal for drawing.
                    DfJiku = 3
                    JikuHyoji = 3

                    ' Diagonal framing hides the brace table and disables the sub-panel button.
                    ' The shared framing steps below re-enable that button only for X and Y.
                    Panel筋かい表.Visible = False
                    サブパネルButton.Enabled = False

            End Select

        ' The second Select Case finishes the views that get this far. Tags 15, 19 and 25, and any
        ' framing click that exits early, never reach it.
        Select Case sender.tag
        Case 16 To 18
            TokuYosso_read()
            DXF_HyojiChk = False
            KabeSenyoChk = False
            WorkLineCount = LineCount

            編集ToolStripMenuItem.Enabled = True
            通り芯編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            印刷ToolStripMenuItem.Enabled = True

            Panel座標面積.Visible = True
            sub_bord.Visible = False
            ShigutiMainBord.Visible = False
            ritumen_bord.Visible = False

            ' The joint hardware list button appears only when Kaidate is below 2, at least one
            ' grid line has column 7 equal to 2, and frame-wall construction is off. The GoTo
            ' labels select between showing and hiding it.
            If Kaidate < 2 And SinCount > 0 Then
                For i = 1 To SinCount
                    If SinData(i, 7) = 2 Then
                        GoTo JSENN1
                    End If
                Next
                Button接合金物一覧.Visible = False
                GoTo JSENN44
JSENN1:
                If Check枠組壁工法.Checked = False Then
                    Button接合金物一覧.Visible = True
                End If
            Else
                Button接合金物一覧.Visible = False
            End If
JSENN44:

            直下壁柱ToolStripMenuItem.Enabled = False
            直下壁柱ToolStripMenuItem.Checked = False

            ' Frame-wall construction turns off the brace direction view, column input, beam input
            ' and the bearing wall layout check. The direct-below wall and column item is enabled
            ' only in work mode 1 on floors 2 and 3.
            If Check枠組壁工法.Checked = False Then
                筋かい方向表示ToolStripMenuItem.Enabled = True
                RadioButton柱入力.Enabled = True
                RadioButton梁入力.Enabled = True
                耐力壁配置確認ToolStripMenuItem.Enabled = True
                If WorkSentakuSyile = 1 Then
                    If Kaisu = 2 Or Kaisu = 3 Then
                        直下壁柱ToolStripMenuItem.Enabled = True
                    End If
                End If
            Else
                筋かい方向表示ToolStripMenuItem.Enabled = False
                RadioButton柱入力.Enabled = False
                RadioButton梁入力.Enabled = False
                耐力壁配置確認ToolStripMenuItem.Enabled = False
            End If

            System.Windows.Forms.Application.DoEvents()
            Panel入力状態.Enabled = True
            If RadioButtonグリッド.Checked = True Then
                Panelグリッド分割.Enabled = True
            End If
            If RadioButton壁入力.Checked = True Then
                Panel上下階枠.Enabled = True
            End If
            System.Threading.Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents()

            GroupBox3.Visible = False
            TabControl1.Visible = False
            StatusStrip1.Visible = True
            ' Area-line and wall-length-line modes disable both results and framing. Otherwise
            ' results are enabled. The framing buttons are switched only when WorkSentakuSyile is
            ' below 8, and at 8 or above they keep their earlier state.
            If RadioButton面積ライン.Checked = True Or RadioButton壁長ライン.Checked = True Then
                ToolStrip計算結果.Enabled = False
                ToolStripＸ方向軸組.Enabled = False
                ToolStripＹ方向軸組.Enabled = False
                ToolStrip斜め軸組.Enabled = False
            Else
                ToolStrip計算結果.Enabled = True
                If WorkSentakuSyile < 8 Then
                    If Check枠組壁工法.Checked = False Then
                        ToolStripＸ方向軸組.Enabled = True
                        ToolStripＹ方向軸組.Enabled = True
                        ToolStrip斜め軸組.Enabled = True
                    Else
                        ToolStripＸ方向軸組.Enabled = False
                        ToolStripＹ方向軸組.Enabled = False
                        ToolStrip斜め軸組.Enabled = False
                    End If
                End If
            End If

            ' WorkStyle 34 is the only style that shows the special wall ratio and special brace
            ' groups.
            If WorkStyle = 34 Then '特殊配置のゾーン設定
                Group特壁倍率.Visible = True
                Group特筋かい.Visible = True
            Else
                Group特壁倍率.Visible = False
                Group特筋かい.Visible = False
            End If

            ToolStrip保存.Enabled = True
            ToolStrip印刷.Enabled = True
            ToolStrip再表示.Enabled = True

            ToolStrip標準.Enabled = True
            ToolStrip拡大１.Enabled = True
            ToolStrip縮小.Enabled = True
            ToolStrip拡大２.Enabled = True
            ToolStrip上移動.Enabled = True
            ToolStrip下移動.Enabled = True
            ToolStrip左移動.Enabled = True
            ToolStrip右移動.Enabled = True

            バックＤＡＴＡ読込ToolStripMenuItem.Enabled = True
            接合金物再計算ToolStripMenuItem.Enabled = True
            壁重複整理ToolStripMenuItem.Enabled = True
            部屋整理ToolStripMenuItem.Enabled = True

            ToolStrip保存.Enabled = True
            上書き保存ToolStripMenuItem.Enabled = True
            名前を付けて保存ToolStripMenuItem.Enabled = True

            ＤＸＦ出力ToolStripMenuItem.Enabled = True
            倒壊解析用ToolStripMenuItem.Enabled = True
            If 標準壁表示ToolStripMenuItem.Checked = True Then
                KabeSiyo2()
            End If
            If 斜め壁表示ToolStripMenuItem.Checked = True Then
                KabeSiyo1()
            End If
            ' The brace table is pinned to the top-right corner of main_bord. The framing views
            ' pin it to sub_bord instead.
            Panel筋かい表.Left = main_bord.Left + main_bord.Width - Panel筋かい表.Width
            Panel筋かい表.Top = main_bord.Top

            ' In wall input with standard walls shown, the brace table reappears only if the
            ' sub-panel item is checked and frame-wall construction is off. Without standard walls
            ' it is always shown. Outside wall input it is hidden, and the sub-panel item is
            ' disabled.
            If RadioButton壁入力.Checked = True Then
                If 標準壁表示ToolStripMenuItem.Checked = True Then
                    If Panel筋かい表.Visible = False And サブパネルToolStripMenuItem.Checked = True Then
                        If Check枠組壁工法.Checked = False Then
                            Panel筋かい表.Visible = True
                            サブパネルToolStripMenuItem.Enabled = True
                        End If
                    End If
                Else
                    Panel筋かい表.Visible = True
                End If
            Else
                If Panel筋かい表.Visible = True Then
                    Panel筋かい表.Visible = False
                    サブパネルToolStripMenuItem.Enabled = False
                End If
            End If
            If RadioButton通り芯入力.Checked = True And GentenHyoChk = True Then
                Group原点.Visible = True
                GentenHyoChk = False
            End If

            ' The room list appears only in work mode 0 with triangle or rectangle floor input.
            ' Situmei1 takes the selected room name, or "" when nothing is selected.
            If WorkSentakuSyile = 0 And (RadioButton三角床.Checked = True Or RadioButton四角床.Checked = True) Then
                If WorkSentakuSyile = 0 Then
                    List室名一覧.Visible = True
                Else
                    List室名一覧.Visible = False
                End If
                If List室名一覧.SelectedItems.Count > 0 Then
                    Situmei1 = List室名一覧.SelectedItem.ToString
                Else
                    Situmei1 = ""
                End If

            Else
                List室名一覧.Visible = False
            End If

            ' The room list stretches down to 2 px above the hardware button when that button
            ' shows, and otherwise to the bottom of main_bord.
            If Button接合金物一覧.Visible = True Then
                List室名一覧.Height = Button接合金物一覧.Top - List室名一覧.Top - 2
            Else
                List室名一覧.Height = main_bord.Top + main_bord.Height - List室名一覧.Top
            End If
            main_bord.Visible = True

            GamenHyojiChk = False
            IdoHyojiChk = False

            GamenSaihyoji()
            GroupBox1.Visible = True
            GroupBox2.Visible = True
            Cursor.Current = Cursors.Default

            main_bord.Focus()

            Select Case PointStyle
                Case 3
                    If RadioButton２分割.Checked = True Then
                        ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ2分割"
                    ElseIf RadioButton３分割.Checked = True Then
                        ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ3分割"
                    ElseIf RadioButton４分割.Checked = True Then
                        ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ4分割"
                    ElseIf RadioButton６分割.Checked = True Then
                        ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ6分割"
                    End If
                Case 0
                    ToolStripStatusLabel4.Text = "フリー"
                Case 1
                    ToolStripStatusLabel4.Text = "端点"
                Case 2
                    ToolStripStatusLabel4.Text = "交点"
                Case 5
                    ToolStripStatusLabel4.Text = "線上点"
                Case 6
                    ToolStripStatusLabel4.Text = "直角点"
                Case 4
                    ToolStripStatusLabel4.Text = "中点"
            End Select

            If StatusLabelSet1 = "" Then
            Else
                ToolStripStatusLabel1.Text = StatusLabelSet1
                ToolStripStatusLabel2.Text = StatusLabelSet2
                ToolStripStatusLabel3.Text = StatusLabelSet3
                StatusLabelSet1 = ""
                StatusLabelSet2 = ""
                StatusLabelSet3 = ""
            End If
            If WorkSentakuSyile = 5 Then
                RadioButtonＹ方向.Checked = True
                RadioButtonＸ方向.Checked = True
            End If
            If WorkSentakuSyile = 1 Then

                ' The special wall buttons are kept only when at least one of the 20 KabeYoso rows
                ' has a positive Val in column 6. With none, GroupBox2 narrows to 55 and all
                ' twenty buttons are hidden. Otherwise it widens to 100 and they are shown.
                If TutiKABEBairituChk = True Then
                Else
                    If RadioButton壁10.Checked Or RadioButton壁15.Checked Or RadioButton壁20.Checked Or RadioButton壁25.Checked _
                        Or RadioButton壁30.Checked Or RadioButton壁35.Checked Or RadioButton壁40.Checked Or RadioButton壁45.Checked Or RadioButton壁50.Checked Then
                        Dim XX As Object = 0

                        For i = 0 To 19
                            If Val(KabeYoso(i, 6)) > 0 Then
                                XX = 1
                            End If
                        Next

                        If XX = 0 Then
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

                        If Check枠組壁工法.Checked = False Then
                            Group壁仕様.Visible = True
                        End If

                        ' The wall spec group goes 5 px below GroupBox2 when it fits. For example,
                        ' with Top 100, Height 300 and a group height of 200, it needs 605 to be
                        ' no more than 5 px above the hardware button, or no more than the bottom
                        ' of main_bord. If it does not fit, it goes to the right of GroupBox2.
                        If Button接合金物一覧.Visible = True Then
                            If GroupBox2.Top + GroupBox2.Height + 5 + Group壁仕様.Height <= Button接合金物一覧.Top - 5 Then
                                Group壁仕様.Left = GroupBox2.Left
                                Group壁仕様.Top = GroupBox2.Top + GroupBox2.Height + 5
                            Else
                                Group壁仕様.Left = GroupBox2.Left + GroupBox2.Width
                                Group壁仕様.Top = GroupBox2.Top
                            End If
                        Else
                            If GroupBox2.Top + GroupBox2.Height + 5 + Group壁仕様.Height <= main_bord.Top + main_bord.Height Then
                                Group壁仕様.Left = GroupBox2.Left
                                Group壁仕様.Top = GroupBox2.Top + GroupBox2.Height + 5
                            Else
                                Group壁仕様.Left = GroupBox2.Left + GroupBox2.Width
                                Group壁仕様.Top = GroupBox2.Top
                            End If
                        End If
                    End If

                    ' The WorkStyle range selects the list routine: 8 to 17 (only when
                    ' KabeNyuryokujiSiyouChk is set), 25 to 30, and 40 to 59. Style 34 empties and
                    ' hides ListBox8 instead.
                    If WorkStyle >= 8 And WorkStyle <= 17 Then
                        If KabeNyuryokujiSiyouChk = True Then
                            リスト８表示()
                        End If
                    ElseIf WorkStyle = 34 Then
                        ListBox8.Items.Clear()
                        ListBox8.Visible = False
                    ElseIf WorkStyle >= 25 And WorkStyle <= 30 Then
                        リスト８２表示()

                    ElseIf WorkStyle >= 40 And WorkStyle <= 59 Then
                        リスト８１表示()

                    End If
                End If
            ElseIf WorkSentakuSyile = 9 Then
                ' In work mode 9, any of the six semi-wall buttons shows the wall type group.
                If RadioButton準壁1.Checked Or RadioButton準壁2.Checked Or RadioButton準壁3.Checked _
                Or RadioButton準壁4.Checked Or RadioButton準壁5.Checked Or RadioButton準壁6.Checked Then
                    Group壁種類.Visible = True
                End If
            End If

            If WorkSentakuSyile = 1 Then
                筋かい方向表示ToolStripMenuItem.Enabled = True
                仕様番号表示ToolStripMenuItem.Enabled = True
                耐力壁仕様一覧ToolStripMenuItem.Enabled = True
            Else
                筋かい方向表示ToolStripMenuItem.Enabled = False
                仕様番号表示ToolStripMenuItem.Enabled = False
                耐力壁仕様一覧ToolStripMenuItem.Enabled = False
                ' Outside work mode 1, the brace, spec number and spec list items are disabled,
                ' and WorkStyle 19 shows the attribute move panel.
                If WorkStyle = 19 Then
                    Panel属性移動.Visible = True
                End If
            End If

        ' The framing views share a setup. They close the reference form, hide the floor panels,
        ' and swap main_bord for sub_bord inside ShigutiMainBord.
        Case 20 To 22
            If Sankozu = 100 And SankoFormChk Then
                SankozuSansyo.Close()
            End If
            KabeSenyoChk = False
            WorkLineCount = LineCount
            Panel筋かい表.Visible = False
            Panel計測.Visible = False
            Panel属性移動.Visible = False

            直下壁柱ToolStripMenuItem.Checked = False
            ListBox8.Visible = False
            ' NyuryokuJoutai4 keeps the snap label. Status text is saved only while nothing is
            ' already saved, so moving from one framing view to another does not overwrite the
            ' floor's text with framing text.
            NyuryokuJoutai4 = ToolStripStatusLabel4.Text
            If StatusLabelSet1 = "" Then
                StatusLabelSet1 = ToolStripStatusLabel1.Text
                StatusLabelSet2 = ToolStripStatusLabel2.Text
                StatusLabelSet3 = ToolStripStatusLabel3.Text
            End If
            '壁入力時に、基準点指示後、取消しで、元の画面に戻る。
            If (WorkStyle = 4 Or WorkStyle = 5) And ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック" Then
                ' ToriyameIdoCopy runs before the status labels are overwritten further down,
                ' because the test above reads the old text.
                ToriyameIdoCopy()
                Panel属性移動.Visible = False
            End If

            Group壁仕様.Visible = False

            ToolStrip1.Enabled = False
            前に戻すToolStripMenuItem.Enabled = False

            前に戻す２ToolStripMenuItem.Enabled = False
            前に戻す３ToolStripMenuItem.Enabled = False
            バックＤＡＴＡ読込ToolStripMenuItem.Enabled = False

            ' The board is redrawn and the panels are positioned only when MouseIdoChk is off. The
            ' progress panel is centred: a 1000-wide form and a 300-wide panel give Int(350 - 3) =
            ' 347.
            If MouseIdoChk = False Then
                GamenSaihyoji()
                Panel進捗.Left = Int((Me.Width - Panel進捗.Width) / 2 - 3)
                Panel進捗.Top = Int((Me.Height - Panel進捗.Height) / 2)
                Panel筋かい表.Left = sub_bord.Left + sub_bord.Width - Panel筋かい表.Width
                Panel筋かい表.Top = sub_bord.Top
            End If

            System.Windows.Forms.Application.DoEvents()
            Panel入力状態.Enabled = False
            Panel上下階枠.Enabled = False
            Panelグリッド分割.Enabled = False
            System.Windows.Forms.Application.DoEvents()

            GroupBox1.Visible = False
            GroupBox2.Visible = False
            Group特壁倍率.Visible = False
            Group特筋かい.Visible = False
            Group原点.Visible = False
            List室名一覧.Visible = False

            Panel座標面積.Visible = False
            ToolStrip計算結果.Enabled = False

            ShigutiSubBord.Top = 0
            ShigutiSubBord.Left = 0

            If Kaidate < 2 Then
                Button接合金物一覧.Visible = True
            End If

            GroupBox3.Visible = True
            TabControl1.Visible = False
            StatusStrip1.Visible = True

            ' 壁仕様変更 in the second label is the marker that the overview branch uses to keep the
            ' saved floor status text.
            ToolStripStatusLabel1.Text = "　位置を指定して下さい。"
            ToolStripStatusLabel2.Text = "壁仕様変更"
            ToolStripStatusLabel3.Text = ""
            ToolStripStatusLabel4.Text = ""

            ＤＸＦ出力ToolStripMenuItem.Enabled = False
            倒壊解析用ToolStripMenuItem.Enabled = False
            壁重複整理ToolStripMenuItem.Enabled = False
            部屋整理ToolStripMenuItem.Enabled = False

            読込バックデータ保存ToolStripMenuItem.Enabled = False
            読込バックデータ破棄ToolStripMenuItem.Enabled = False
            接合金物再計算ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            通り芯編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            ToolStrip拡大２.Enabled = False
            ToolStrip計算結果.Enabled = False
            ToolStrip保存.Enabled = False

            上書き保存ToolStripMenuItem.Enabled = False
            名前を付けて保存ToolStripMenuItem.Enabled = False

            Panel筋かい表.Left = sub_bord.Left + sub_bord.Width - Panel筋かい表.Width
            Panel筋かい表.Top = sub_bord.Top

            ' ToolStrip1 stays disabled while the data is tidied, the framing is redrawn and the
            ' hardware is laid out, and it is enabled before DesumiChk runs.
            DataSeiri()
            GamenSaiHyoji2()
            KanaguJikuHyoji()
            ToolStrip1.Enabled = True
            DesumiChk()

            ' Only the X and Y framing views (JikuHyoji 1 or 2) compute the braced walls, apply
            ' KabeSiyo3, show the brace table when the sub-panel item is checked, and enable the
            ' sub-panel button.
            If JikuHyoji = 1 Or JikuHyoji = 2 Then
                KabeSujikaiKasyo()
                KabeSiyo3()
                If サブパネルToolStripMenuItem.Checked = True Then
                    Panel筋かい表.Visible = True
                End If
                サブパネルButton.Enabled = True
            End If
            main_bord.Visible = False
            sub_bord.Visible = True

            ShigutiMainBord.Visible = True

            sub_bord.Focus()

            Cursor.Current = Cursors.Default

            ShigutiSubBord.Select()

            ' The scroll position and the sub-board are both reset to the origin, so each framing
            ' view opens at the top-left whatever was scrolled before.
            ShigutiMainBord.AutoScrollPosition = New System.Drawing.Point(0, 0)
            ShigutiSubBord.Location = New System.Drawing.Point(0, 0)
            If WorkSentakuSyile = 13 Then
                Group小屋太陽Ｐ.Visible = False
            End If
        End Select

    End Sub
End Class
