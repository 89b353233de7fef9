' Polls shared selection state on each timer tick and updates this form's editing controls to
' match the item picked in the main drawing. The tick first sets group enablement from
' SentakuZumiChk and the selection counters. It then branches on WorkSentakuSyile to a refresh for
' that kind of item, which reads the item's row of CadData (or SinData, KabetyoData), checks the
' matching radios and fills the text boxes. The Work array, or WorkNO in one branch, holds the
' coordinates or row last shown, so the full refresh and the focus move that ends it run only when
' the selection changes, while some enablement and clearing steps repeat on every tick. Kijunten
' is both read and rewritten here as the code of the chosen reference radio. Unless a branch
' returns early, the tick ends by drawing a blue circle on maincad.main_bord at the coordinates
' typed in the reference boxes.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every Timer1 interval. Steps outside a Work or WorkNO comparison repeat on each
    ''' tick, while those inside run once per change of selection. Only shared fields carry state
    ''' from one tick to the next.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Working copies of ◇-separated CadData fields: HanteiData keeps the whole field for the
        ' tests, while HanteiData2 is cut down one part at a time as it is parsed.
        Dim HanteiData As String = ""
        Dim HanteiData2 As String = ""
        ' Name built in the SinData branch and written to Label通り芯元.
        Dim Jikumei As String
        ' Flag for the WorkSentakuSyile 8 branch. It becomes 1 once Button呼出結果 has been called in
        ' this tick, so the method is not called a second time.
        Dim i As Integer
        ' Blue pen for the circle drawn at the end; it is created and disposed within the same
        ' tick.
        Dim p As Pen
        i = 0

        ' With nothing selected, every editing group and Button設定 are disabled, so no value can be
        ' applied. The per-mode branches below may still re-enable some of them in the same tick.
        If SentakuZumiChk = False Then

            Group基準点.Enabled = False
            Group壁倍率.Enabled = False
            Check仕様読込.Enabled = False
            Group大きさ.Enabled = False
            Group基準座標.Enabled = False
            Group部屋名.Enabled = False
            Group床属性.Enabled = False
            Group物置高.Enabled = False
            Group用途.Enabled = False
            Group性能壁倍率.Enabled = False
            Group壁種類.Enabled = False
            Group面材種類.Enabled = False
            Group床区画.Enabled = False
            Button設定.Enabled = False
        Else

            ' A selection counted in SentakuKaku3Count or SentakuTakakuYukaCount locks the
            ' geometry groups and leaves Group部屋名 usable. All nine reference radios are unchecked,
            ' shown and reset to the control colour, so none looks selected.
            If SentakuKaku3Count > 0 Or SentakuTakakuYukaCount > 0 Then

                Group基準点.Enabled = False
                Group壁倍率.Enabled = False
                Check仕様読込.Enabled = False
                Group大きさ.Enabled = False
                Group基準座標.Enabled = False
                Group部屋名.Enabled = True
                Radio基準ＬＵ.Checked = False
                Radio基準ＬＭ.Checked = False
                Radio基準ＬＤ.Checked = False
                Radio基準ＣＵ.Checked = False
                Radio基準ＣＭ.Checked = False
                Radio基準ＣＤ.Checked = False
                Radio基準ＲＵ.Checked = False
                Radio基準ＲＭ.Checked = False
                Radio基準ＲＤ.Checked = False
                Radio基準ＬＵ.Visible = True
                Radio基準ＬＭ.Visible = True
                Radio基準ＬＤ.Visible = True
                Radio基準ＣＵ.Visible = True
                Radio基準ＣＭ.Visible = True
                Radio基準ＣＤ.Visible = True
                Radio基準ＲＵ.Visible = True
                Radio基準ＲＭ.Visible = True
                Radio基準ＲＤ.Visible = True
                Radio基準ＬＵ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＬＭ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＬＤ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＣＵ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＣＭ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＣＤ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＲＵ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＲＭ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＲＤ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Text斜め軸増減.Text = ""
            ElseIf SentakuKaku3Count > 0 Or SentakuTakakuYukaCount > 0 Or SentakuKaku4Count > 0 And KaitenChk = True Then
            Else
                ' Reached only when both counters are zero and the selection is not a
                ' SentakuKaku4Count one with KaitenChk set. In VB, And binds tighter than Or, so
                ' the empty ElseIf above reads as A Or B Or (C And D). Its first two terms are
                ' already caught by the If, so it matches only the rotated SentakuKaku4Count case,
                ' and it leaves the groups' enablement as it was.
                Group基準点.Enabled = True
                Group壁倍率.Enabled = True
                Check仕様読込.Enabled = True
                Group大きさ.Enabled = True
                Group基準座標.Enabled = True
                ' Restores the window colour of Combo部屋名; the counted-selection branch does not
                ' touch this colour.
                Combo部屋名.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
            End If
            ' Group床属性 is only ever switched on here. When Kaisu is below 2 it keeps whatever
            ' state an earlier tick left, for example disabled by the nothing-selected branch.
            If Kaisu >= 2 Then
                Group床属性.Enabled = True
            End If
            ' These groups and Button設定 are enabled for any selection, whatever the counters. As a
            ' result, Group部屋名 ends up enabled in all three cases of the If above.
            Group物置高.Enabled = True
            Group部屋名.Enabled = True
            Group用途.Enabled = True
            Group性能壁倍率.Enabled = True
            Group壁種類.Enabled = True
            Group面材種類.Enabled = True
            Group床区画.Enabled = True
            Button設定.Enabled = True
        End If

        ' The WorkSentakuSyile 1 branch, called mode 1 below; later modes are named the same way.
        ' It needs a row (WWorkLine not 0) and SiyoYomikomiChk not set. If either test fails,
        ' value 1 matches none of the ElseIf tests and falls to the final Else, which disables the
        ' geometry groups only while SiyoYomikomiChk is False.
        If WWorkLine <> 0 And WorkSentakuSyile = 1 And SiyoYomikomiChk <> True Then

            ' Re-enables these three groups on every tick in mode 1, overriding the lock set above
            ' for counted selections.
            Group基準点.Enabled = True
            Group大きさ.Enabled = True
            Group基準座標.Enabled = True

            ' Work(0) to Work(3) hold the endpoints last shown. The refresh below, including
            ' resetting the change boxes to 0.0, runs only when an endpoint differs, so values the
            ' user types survive the ticks that follow.
            If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then

                ' The cache is updated first, so later ticks with the same endpoints skip this
                ' whole block.
                Work(0) = WWxx1
                Work(1) = WWxx2
                Work(2) = WWyy1
                Work(3) = WWyy2

                ' Called once per endpoint change, after Work holds the new endpoints and before
                ' the reference radios are rebuilt.
                ZahyoSantei()

                ' Column 0 of the CadData row is the item kind. Kind 4 shows Group壁倍率, Check仕様読込,
                ' Group筋かい方向 and ListBox8. Kind 1 hides them along with Group筋かい. Any other kind
                ' leaves their visibility untouched.
                If CadData(WWorkLine, 0) = 4 Then
                    Group壁倍率.Visible = True
                    Check仕様読込.Visible = True
                    Group筋かい方向.Visible = True
                    ListBox8.Visible = True
                ElseIf CadData(WWorkLine, 0) = 1 Then
                    Group壁倍率.Visible = False
                    Check仕様読込.Visible = False
                    Group筋かい方向.Visible = False
                    Group筋かい.Visible = False
                    ListBox8.Visible = False
                End If

                ' All nine reference radios are hidden, and ＣＭ is disabled and greyed. The
                ' direction tests below then show three of them.
                Radio基準ＬＵ.Visible = False
                Radio基準ＬＭ.Visible = False
                Radio基準ＬＤ.Visible = False
                Radio基準ＣＵ.Visible = False
                Radio基準ＣＭ.Visible = False
                Radio基準ＣＤ.Visible = False
                Radio基準ＲＵ.Visible = False
                Radio基準ＲＭ.Visible = False
                Radio基準ＲＤ.Visible = False
                Radio基準ＣＭ.Enabled = False
                Radio基準ＣＭ.BackColor = System.Drawing.Color.DarkGray

                ' Equal x values: only TextＹ方向長 and TextＹ方向増減 are open, the X and Text斜め軸 boxes
                ' are closed, every change box is reset to 0.0, and only Button2 and Button5 stay
                ' enabled.
                If WWxx1 = WWxx2 Then
                    Radio基準ＣＵ.Visible = True
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＣＤ.Visible = True
                    TextＹ方向長.Enabled = True
                    TextＸ方向長.Enabled = False
                    Text斜め軸長.Enabled = False
                    TextＸ方向増減.Enabled = False
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = True
                    TextＹ方向増減.Text = "0.0"
                    Text斜め軸増減.Enabled = False
                    Text斜め軸増減.Text = "0.0"
                    Button1.Enabled = False
                    Button2.Enabled = True
                    Button3.Enabled = False
                    Button4.Enabled = False
                    Button5.Enabled = True
                    Button6.Enabled = False
                    Label2.Enabled = False
                    Label3.Enabled = True
                    Label性能壁倍率.Enabled = True
                    Label6.Enabled = True
                    Label面材.Enabled = False
                ElseIf WWyy1 = WWyy2 Then
                    Radio基準ＬＭ.Visible = True
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＲＭ.Visible = True
                    TextＸ方向長.Enabled = True
                    TextＹ方向長.Enabled = False
                    Text斜め軸長.Enabled = False
                    TextＸ方向増減.Enabled = True
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = False
                    TextＹ方向増減.Text = "0.0"
                    Text斜め軸増減.Enabled = False
                    Text斜め軸増減.Text = "0.0"
                    Button1.Enabled = True
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Button4.Enabled = True
                    Button5.Enabled = False
                    Button6.Enabled = False
                    Label2.Enabled = True
                    Label3.Enabled = False
                    Label性能壁倍率.Enabled = True
                    Label6.Enabled = True
                    Label面材.Enabled = False
                Else
                    ' For a sloping line, the three radios shown depend on direction. From (0,0)
                    ' to (10,5), y1<y2 and x1<x2, which shows ＬＤ, ＣＭ and ＲＵ. From (10,0) to (0,5),
                    ' ＬＵ, ＣＭ and ＲＤ are shown. Swapping the two endpoints gives the same set, so
                    ' the choice does not depend on which end came first.
                    If WWyy1 < WWyy2 Then

                        If WWxx1 < WWxx2 Then
                            Radio基準ＬＤ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＵ.Visible = True
                        Else
                            Radio基準ＬＵ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＤ.Visible = True
                        End If
                    ElseIf WWyy1 > WWyy2 Then

                        If WWxx1 < WWxx2 Then
                            Radio基準ＬＵ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＤ.Visible = True
                        Else
                            Radio基準ＬＤ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＵ.Visible = True
                        End If

                    End If

                    ' A sloping line opens every length box, change box and button, and the change
                    ' boxes restart at 0.0.
                    TextＸ方向長.Enabled = True
                    TextＹ方向長.Enabled = True
                    Text斜め軸長.Enabled = True
                    TextＸ方向増減.Enabled = True
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = True
                    TextＹ方向増減.Text = "0.0"
                    Text斜め軸増減.Enabled = True
                    Text斜め軸増減.Text = "0.0"
                    Button1.Enabled = True
                    Button2.Enabled = True
                    Button3.Enabled = True
                    Button4.Enabled = True
                    Button5.Enabled = True
                    Button6.Enabled = True
                    Label2.Enabled = True
                    Label3.Enabled = True
                    Label性能壁倍率.Enabled = True
                    Label6.Enabled = True
                    Label面材.Enabled = True
                End If

                ' Line length to one decimal place, truncated after adding 0.01. From (0,0) to
                ' (3,4): 5 + 0.01 = 5.01, times 10 is 50.1, Fix gives 50, so the length is 5.0.
                ' From (0,0) to (1,1): 1.4142 + 0.01 becomes 14, so 1.4. The 0.01 lifts a result
                ' such as 2.99999 to 3.0 rather than 2.9.
                KabeKobaiXY = Fix((Math.Sqrt(Math.Abs(WWxx1 - WWxx2) ^ 2 + Math.Abs(WWyy1 - WWyy2) ^ 2) + 0.01) * 10) / 10

                ' Signed deltas from the first endpoint to the second; a zero in either marks a
                ' line parallel to an axis.
                KabeKobaiX = WWxx2 - WWxx1
                KabeKobaiY = WWyy2 - WWyy1
                Text斜め軸長.Text = Format(KabeKobaiXY, "0.0")
                ' Button7 is usable only for a sloping line of non-zero length. From (0,0) to
                ' (3,4), both deltas are non-zero and the length is 5.0, so Button7 is enabled.
                If KabeKobaiX = 0 Or KabeKobaiY = 0 Or KabeKobaiXY = 0 Then
                    Button7.Enabled = False
                Else
                    Button7.Enabled = True
                End If

                ' Kijunten codes map to radios as 8 ＬＵ, 3 ＬＭ, 7 ＬＤ, 1 ＣＵ, 0 ＣＭ, 2 ＣＤ, 5 ＲＵ, 4 ＲＭ,
                ' 6 ＲＤ. A stored non-zero code is kept, by jumping to LoopEND, only while its
                ' radio is both enabled and visible. The empty branches catch a disabled or hidden
                ' radio and fall through to the defaults. A code of 0 always falls through. A code
                ' outside 0 to 8 jumps to LoopEND, where no radio matches it.
                If Kijunten <> 0 Then
                    If Kijunten = 8 And Radio基準ＬＵ.Enabled = False Then
                    ElseIf Kijunten = 3 And Radio基準ＬＭ.Enabled = False Then
                    ElseIf Kijunten = 7 And Radio基準ＬＤ.Enabled = False Then
                    ElseIf Kijunten = 1 And Radio基準ＣＵ.Enabled = False Then
                    ElseIf Kijunten = 2 And Radio基準ＣＤ.Enabled = False Then
                    ElseIf Kijunten = 5 And Radio基準ＲＵ.Enabled = False Then
                    ElseIf Kijunten = 4 And Radio基準ＲＭ.Enabled = False Then
                    ElseIf Kijunten = 6 And Radio基準ＲＤ.Enabled = False Then

                    ElseIf Kijunten = 8 And Radio基準ＬＵ.Visible = False Then
                    ElseIf Kijunten = 3 And Radio基準ＬＭ.Visible = False Then
                    ElseIf Kijunten = 7 And Radio基準ＬＤ.Visible = False Then
                    ElseIf Kijunten = 1 And Radio基準ＣＵ.Visible = False Then
                    ElseIf Kijunten = 2 And Radio基準ＣＤ.Visible = False Then
                    ElseIf Kijunten = 5 And Radio基準ＲＵ.Visible = False Then
                    ElseIf Kijunten = 4 And Radio基準ＲＭ.Visible = False Then
                    ElseIf Kijunten = 6 And Radio基準ＲＤ.Visible = False Then
                    Else
                        GoTo LoopEND
                    End If
                End If

                ' Defaults: code 1 for equal x and code 3 for equal y. For a sloping line, a
                ' stored 5 or 7 (or 6 or 8, depending on direction) is kept without checking its
                ' radio. Otherwise the ＲＵ (5) or ＲＤ (6) radio made visible for that direction is
                ' chosen. Example: (0,0) to (10,5) with Kijunten 0 gets 5, and ＲＵ is checked.
                If WWxx1 = WWxx2 Then
                    Kijunten = 1
                    Radio基準ＣＵ.Checked = True

                ElseIf WWyy1 = WWyy2 Then
                    Kijunten = 3
                    Radio基準ＬＭ.Checked = True

                ElseIf WWyy1 < WWyy2 Then

                    If WWxx1 < WWxx2 Then
                        If Kijunten <> 5 And Kijunten <> 7 Then
                            Kijunten = 5
                            Radio基準ＲＵ.Checked = True

                        End If
                    Else
                        If Kijunten <> 6 And Kijunten <> 8 Then
                            Kijunten = 6
                            Radio基準ＲＤ.Checked = True
                        End If

                    End If
                ElseIf WWyy1 > WWyy2 Then

                    If WWxx1 < WWxx2 Then
                        If Kijunten <> 6 And Kijunten <> 8 Then
                            Kijunten = 6
                            Radio基準ＲＤ.Checked = True
                        End If
                    Else
                        If Kijunten <> 5 And Kijunten <> 7 Then
                            Kijunten = 5
                            Radio基準ＲＵ.Checked = True
                        End If

                    End If

                End If
                ' Skips the LoopEND block, since the default branch has already checked any radio
                ' it changed.
                GoTo KijunEND
LoopEND:

                ' Reached only when the stored code is still usable. It re-checks that code's
                ' radio, and a code outside 0 to 8 checks nothing.
                If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
                If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
                If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
                If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
                If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
                If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
                If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
                If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
                If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
KijunEND:

                ' Kind 4 rows: a column 10 value of 30 takes the 特殊 path, and any other value
                ' takes the RadioButton壁 path.
                If CadData(WWorkLine, 0) = 4 Then

                    If CadData(WWorkLine, 10) = 30 Then

                        ' A column 15 value of 0 (non-numeric text also reads as 0 through Val)
                        ' checks RadioButton特殊壁. Column 9 is then shown in TextBox1 with two
                        ' decimals, so 1.5 shows as 1.50.
                        If Val(CadData(WWorkLine, 15)) = 0 Then
                            RadioButton特殊壁.Checked = True
                            TextBox1.Visible = True
                            TextBox1.Text = Format(CadData(WWorkLine, 9), "0.00")
                            Label1.Visible = True
                            ' Column 11 maps to the brace radios mostly in pairs: 0 to Radio筋かい無,
                            ' 1 or 2 to Radio筋かい30, 3 to Radio筋かい302, 4 or 5 to Radio筋かい45, 6 to
                            ' Radio筋かい452, 7 or 8 to Radio筋かい90, 9 to Radio筋かい902. Any other value
                            ' leaves the previous radio checked.
                            If CadData(WWorkLine, 11) = 0 Then
                                Radio筋かい無.Checked = True
                            ElseIf CadData(WWorkLine, 11) = 1 Or CadData(WWorkLine, 11) = 2 Then
                                Radio筋かい30.Checked = True
                            ElseIf CadData(WWorkLine, 11) = 3 Then
                                Radio筋かい302.Checked = True
                            ElseIf CadData(WWorkLine, 11) = 4 Or CadData(WWorkLine, 11) = 5 Then
                                Radio筋かい45.Checked = True
                            ElseIf CadData(WWorkLine, 11) = 6 Then
                                Radio筋かい452.Checked = True
                            ElseIf CadData(WWorkLine, 11) = 7 Or CadData(WWorkLine, 11) = 8 Then
                                Radio筋かい90.Checked = True
                            ElseIf CadData(WWorkLine, 11) = 9 Then
                                Radio筋かい902.Checked = True
                            End If
                            Group筋かい方向.Visible = True
                            ' Radio筋かい変更無 is re-checked on each refresh, so a change option picked
                            ' for the previous item is not kept.
                            Radio筋かい変更無.Checked = True
                        ElseIf Val(CadData(WWorkLine, 15)) > 0 Then
                            If CadData(WWorkLine, 15) + 10 = 11 Then
                                RadioButton特殊A.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 12 Then
                                RadioButton特殊B.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 13 Then
                                RadioButton特殊C.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 14 Then
                                RadioButton特殊D.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 15 Then
                                RadioButton特殊E.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 16 Then
                                RadioButton特殊F.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 17 Then
                                RadioButton特殊G.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 18 Then
                                RadioButton特殊H.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 19 Then
                                RadioButton特殊I.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 20 Then
                                RadioButton特殊J.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 21 Then
                                RadioButton特殊K.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 22 Then
                                RadioButton特殊L.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 23 Then
                                RadioButton特殊M.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 24 Then
                                RadioButton特殊N.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 25 Then
                                RadioButton特殊O.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 26 Then
                                RadioButton特殊P.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 27 Then
                                RadioButton特殊Q.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 28 Then
                                RadioButton特殊R.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 29 Then
                                RadioButton特殊S.Checked = True
                            End If
                            If CadData(WWorkLine, 15) + 10 = 30 Then
                                RadioButton特殊T.Checked = True
                            End If
                            ' For a lettered choice, the free-value box and its label are emptied
                            ' and hidden.
                            TextBox1.Text = ""
                            TextBox1.Visible = False
                            Label1.Visible = False

                            ' Same column 11 mapping as on the free-value path.
                            If CadData(WWorkLine, 11) = 0 Then
                                Radio筋かい無.Checked = True
                            ElseIf CadData(WWorkLine, 11) = 1 Or CadData(WWorkLine, 11) = 2 Then
                                Radio筋かい30.Checked = True
                            ElseIf CadData(WWorkLine, 11) = 3 Then
                                Radio筋かい302.Checked = True
                            ElseIf CadData(WWorkLine, 11) = 4 Or CadData(WWorkLine, 11) = 5 Then
                                Radio筋かい45.Checked = True
                            ElseIf CadData(WWorkLine, 11) = 6 Then
                                Radio筋かい452.Checked = True
                            ElseIf CadData(WWorkLine, 11) = 7 Or CadData(WWorkLine, 11) = 8 Then
                                Radio筋かい90.Checked = True
                            ElseIf CadData(WWorkLine, 11) = 9 Then
                                Radio筋かい902.Checked = True
                            End If

                            Group筋かい方向.Visible = True
                            Radio筋かい変更無.Checked = True

                        End If
                    Else
                        ' Rows other than 30: the ten RadioButton壁 radios are cleared first, so a
                        ' value with no matching radio leaves none checked.
                        RadioButton壁05.Checked = False
                        RadioButton壁10.Checked = False
                        RadioButton壁15.Checked = False
                        RadioButton壁20.Checked = False
                        RadioButton壁25.Checked = False
                        RadioButton壁30.Checked = False
                        RadioButton壁35.Checked = False
                        RadioButton壁40.Checked = False
                        RadioButton壁45.Checked = False
                        RadioButton壁50.Checked = False

                        ' Column 9 times 2 minus 1 turns steps of 0.5 into indexes 0 to 9. So 0.5
                        ' gives 0 (壁05), 2.5 gives 4 (壁25) and 5.0 gives 9 (壁50). A value that is
                        ' not a multiple of 0.5 between 0.5 and 5.0 matches no radio.
                        If CadData(WWorkLine, 9) * 2 - 1 = 0 Then RadioButton壁05.Checked = True
                        If CadData(WWorkLine, 9) * 2 - 1 = 1 Then RadioButton壁10.Checked = True
                        If CadData(WWorkLine, 9) * 2 - 1 = 2 Then RadioButton壁15.Checked = True
                        If CadData(WWorkLine, 9) * 2 - 1 = 3 Then RadioButton壁20.Checked = True
                        If CadData(WWorkLine, 9) * 2 - 1 = 4 Then RadioButton壁25.Checked = True
                        If CadData(WWorkLine, 9) * 2 - 1 = 5 Then RadioButton壁30.Checked = True
                        If CadData(WWorkLine, 9) * 2 - 1 = 6 Then RadioButton壁35.Checked = True
                        If CadData(WWorkLine, 9) * 2 - 1 = 7 Then RadioButton壁40.Checked = True
                        If CadData(WWorkLine, 9) * 2 - 1 = 8 Then RadioButton壁45.Checked = True
                        If CadData(WWorkLine, 9) * 2 - 1 = 9 Then RadioButton壁50.Checked = True
                        TextBox1.Text = ""
                        TextBox1.Visible = False
                        Label1.Visible = False
                        Group筋かい方向.Visible = True
                        Radio筋かい変更無.Checked = True

                        ' KabesiyoHenko takes the number, 1 to 8, of whichever Radio壁仕様 radio is
                        ' checked on the form now. With none checked, it keeps its previous value.
                        If Radio壁仕様1.Checked = True Then KabesiyoHenko = 1
                        If Radio壁仕様2.Checked = True Then KabesiyoHenko = 2
                        If Radio壁仕様3.Checked = True Then KabesiyoHenko = 3
                        If Radio壁仕様4.Checked = True Then KabesiyoHenko = 4
                        If Radio壁仕様5.Checked = True Then KabesiyoHenko = 5
                        If Radio壁仕様6.Checked = True Then KabesiyoHenko = 6
                        If Radio壁仕様7.Checked = True Then KabesiyoHenko = 7
                        If Radio壁仕様8.Checked = True Then KabesiyoHenko = 8

                    End If
                End If

                ' Focus moves only when the selection changes, because this line sits inside the
                ' Work comparison.
                Button終了.Focus()

            End If

            ' Tested on every tick in mode 1. Unless maincad.Check枠組壁工法 is ticked or
            ' TutiKABEBairituChk is set, Group壁仕様 is shown whenever any choice from 壁10 to 壁50 is
            ' checked. 壁05 does not show the group, and this code never hides it.
            If maincad.Check枠組壁工法.Checked <> True And TutiKABEBairituChk <> True Then
                If RadioButton壁10.Checked = True Or RadioButton壁15.Checked = True Or RadioButton壁20.Checked = True Or RadioButton壁25.Checked = True Or RadioButton壁30.Checked = True Or RadioButton壁35.Checked = True Or RadioButton壁40.Checked = True Or RadioButton壁45.Checked = True Or RadioButton壁50.Checked = True Then
                    Group壁仕様.Visible = True
                End If
            End If

        ElseIf WorkSentakuSyile = 0 Then

            ' Mode 0. A kind-1 row is skipped entirely, and the Work cache is not updated for it.
            If CadData(WWorkLine, 0) = 1 Then
            ElseIf (Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2) Then

                Work(0) = WWxx1
                Work(1) = WWxx2
                Work(2) = WWyy1
                Work(3) = WWyy2
                ' YukaHojosenChk is cleared whenever this mode takes up a new selection.
                YukaHojosenChk = False
                ' Text斜め軸長, Text斜め軸増減, Label面材 and Button7 are switched off for every new
                ' selection in this mode, whichever branch follows.
                Text斜め軸長.Enabled = False
                Label面材.Enabled = False
                Button7.Enabled = False
                Text斜め軸増減.Enabled = False

                Group部屋名.Visible = True
                Group床属性.Visible = True

                ' Same grouping as before: And binds before Or, so this reads as SentakuKaku3Count
                ' > 0, or SentakuTakakuYukaCount > 0, or a SentakuKaku4Count selection with
                ' KaitenChk set. Such selections get blank geometry boxes and disabled buttons and
                ' groups, leaving only Group部屋名 open.
                If SentakuKaku3Count > 0 Or SentakuTakakuYukaCount > 0 Or SentakuKaku4Count > 0 And KaitenChk = True Then

                    TextＸ方向長.Text = ""
                    TextＹ方向長.Text = ""
                    TextＸ方向増減.Text = ""
                    TextＹ方向増減.Text = ""
                    Text斜め軸長.Text = ""
                    Text斜め軸増減.Text = ""
                    TextＸ座標基準.Text = ""
                    TextＹ座標基準.Text = ""
                    TextＸ座標オフセット.Text = ""
                    TextＹ座標オフセット.Text = ""
                    Button1.Enabled = False
                    Button4.Enabled = False
                    Button2.Enabled = False
                    Button5.Enabled = False
                    Button3.Enabled = False
                    Button6.Enabled = False
                    Button7.Enabled = False

                    Group基準点.Enabled = False
                    Group壁倍率.Enabled = False
                    Check仕様読込.Enabled = False
                    Group大きさ.Enabled = False
                    Group基準座標.Enabled = False
                    Group部屋名.Enabled = True

                Else

                    ' Otherwise the X and Y length and change controls and Button1, 2, 4 and 5 are
                    ' opened. Button3, 6 and 7 stay closed, and Group壁倍率 and Check仕様読込 stay
                    ' disabled.
                    Button1.Enabled = True
                    Button4.Enabled = True
                    Button2.Enabled = True
                    Button5.Enabled = True
                    Button3.Enabled = False
                    Button6.Enabled = False
                    Button7.Enabled = False
                    TextＸ方向長.Enabled = True
                    TextＹ方向長.Enabled = True
                    TextＸ方向増減.Enabled = True
                    TextＹ方向増減.Enabled = True

                    Text斜め軸長.Text = "0.0"
                    Label2.Enabled = True
                    Label3.Enabled = True
                    Label性能壁倍率.Enabled = True
                    Label6.Enabled = True
                    Group基準点.Enabled = True
                    Group壁倍率.Enabled = False
                    Check仕様読込.Enabled = False
                    Group大きさ.Enabled = True
                    Group基準座標.Enabled = True
                    Group部屋名.Enabled = True

                End If


                ' The nine reference radios are rebuilt only when both counters are zero and
                ' KaitenChk is False. ZahyoSantei is called here only if SentakuKaku4Count is also
                ' positive.
                If SentakuKaku3Count = 0 And SentakuTakakuYukaCount = 0 And KaitenChk = False Then

                    If SentakuKaku4Count > 0 And KaitenChk = False Then
                        ZahyoSantei()
                    End If

                    Radio基準ＬＵ.Visible = True
                    Radio基準ＬＭ.Visible = True
                    Radio基準ＬＤ.Visible = True
                    Radio基準ＣＵ.Visible = True
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＣＤ.Visible = True
                    Radio基準ＲＵ.Visible = True
                    Radio基準ＲＭ.Visible = True
                    Radio基準ＲＤ.Visible = True
                    ' Unlike modes 1, 9 and 12, all nine radios are shown and ＣＭ is enabled. ＣＭ
                    ' gets the 192,255,255 highlight only while Kijunten is 0.
                    Radio基準ＣＭ.Enabled = True

                    If Kijunten = 0 Then
                        Radio基準ＣＭ.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                    Else
                        Radio基準ＣＭ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    End If

                    ' Checks the radio for the stored code using the same code-to-radio mapping; a
                    ' code outside 0 to 8 checks none.
                    If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
                    If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
                    If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
                    If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
                    If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
                    If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
                    If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
                    If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
                    If Kijunten = 6 Then Radio基準ＲＤ.Checked = True

                End If

                ' These values come from the shared Situmei, SitumeiHyoji and YukaZokuSei fields,
                ' not from CadData.
                Combo部屋名.Text = Situmei

                If SitumeiHyoji = 1 Then
                    Check部屋名非表示.Checked = True
                Else
                    Check部屋名非表示.Checked = False
                End If

                ' YukaZokuSei 1 and 2 each pick their own radio; 0 or any other value falls to
                ' Radio面積重心考慮有.
                If YukaZokuSei = 1 Then
                    Radio面積考慮有重心考慮無.Checked = True
                ElseIf YukaZokuSei = 2 Then
                    Radio面積重心考慮無.Checked = True
                Else
                    Radio面積重心考慮有.Checked = True
                End If

                Button終了.Focus()

            End If

            ' Runs on every tick in mode 0, outside the Work comparison. While the grouped
            ' condition holds, the geometry boxes are blanked and all reference radios are
            ' unchecked and recoloured on each pass, so text typed into those boxes is wiped on
            ' the next tick.
            If SentakuKaku3Count > 0 Or SentakuTakakuYukaCount > 0 Or SentakuKaku4Count > 0 And KaitenChk = True Then

                TextＸ方向長.Text = ""
                TextＹ方向長.Text = ""
                TextＸ方向増減.Text = ""
                TextＹ方向増減.Text = ""
                Text斜め軸長.Text = ""
                Text斜め軸増減.Text = ""
                TextＸ座標基準.Text = ""
                TextＹ座標基準.Text = ""
                TextＸ座標オフセット.Text = ""
                TextＹ座標オフセット.Text = ""
                Radio基準ＬＵ.Checked = False
                Radio基準ＬＭ.Checked = False
                Radio基準ＬＤ.Checked = False
                Radio基準ＣＵ.Checked = False
                Radio基準ＣＭ.Checked = False
                Radio基準ＣＤ.Checked = False
                Radio基準ＲＵ.Checked = False
                Radio基準ＲＭ.Checked = False
                Radio基準ＲＤ.Checked = False
                Radio基準ＬＵ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＬＭ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＬＤ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＣＵ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＣＭ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＣＤ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＲＵ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＲＭ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio基準ＲＤ.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            End If

        ElseIf WorkSentakuSyile = 6 Then

            ' Mode 6. On an endpoint change, KaitenChk decides whether the geometry groups are
            ' locked with blank boxes or opened.
            If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then

                Work(0) = WWxx1
                Work(1) = WWxx2
                Work(2) = WWyy1
                Work(3) = WWyy2

                If KaitenChk = True Then

                    Group基準点.Enabled = False
                    Group壁倍率.Enabled = False
                    Check仕様読込.Enabled = False
                    Group大きさ.Enabled = False
                    Group基準座標.Enabled = False

                    TextＸ方向長.Text = ""
                    TextＹ方向長.Text = ""
                    TextＸ方向増減.Text = ""
                    TextＹ方向増減.Text = ""
                    Text斜め軸長.Text = ""
                    Text斜め軸増減.Text = ""
                    TextＸ座標基準.Text = ""
                    TextＹ座標基準.Text = ""
                    TextＸ座標オフセット.Text = ""
                    TextＹ座標オフセット.Text = ""

                    ' In the KaitenChk case Button1 to Button6 are enabled; the other case leaves
                    ' the buttons as they were.
                    Button1.Enabled = True
                    Button2.Enabled = True
                    Button3.Enabled = True
                    Button4.Enabled = True
                    Button5.Enabled = True
                    Button6.Enabled = True

                Else
                    Group基準点.Enabled = True
                    Group壁倍率.Enabled = False
                    Check仕様読込.Enabled = False
                    Group大きさ.Enabled = True
                    Group基準座標.Enabled = True

                End If

                ' ZahyoSantei runs in both cases, after the boxes are blanked or the groups
                ' opened.
                ZahyoSantei()

                Radio基準ＬＵ.Visible = True
                Radio基準ＬＭ.Visible = True
                Radio基準ＬＤ.Visible = True
                Radio基準ＣＵ.Visible = True
                Radio基準ＣＭ.Visible = True
                Radio基準ＣＤ.Visible = True
                Radio基準ＲＵ.Visible = True
                Radio基準ＲＭ.Visible = True
                Radio基準ＲＤ.Visible = True

                ' KoyaTakasa is multiplied by 1000 for display, so 1.4 shows as 1400.0.
                Text物置高.Text = Format(KoyaTakasa * 1000, "0.0")
                ' A TaiyoPanel value of 1 selects Radio小屋太陽２; any other value selects Radio小屋太陽１.
                If TaiyoPanel = 1 Then
                    Radio小屋太陽２.Checked = True
                Else
                    Radio小屋太陽１.Checked = True
                End If

                Button終了.Focus()

            End If
            ' Tested on every tick. The label is rewritten only when its numeric value differs
            ' from MaxKoyaTakasa for the current Kaisu times 1000; for example, 1.2 gives 1200.0.
            If Val(Label物置最大高.Text) <> MaxKoyaTakasa(Kaisu) * 1000 Then
                Label物置最大高.Text = Format(MaxKoyaTakasa(Kaisu) * 1000, "0.0")
            End If

        ElseIf WorkSentakuSyile = 3 Then

            ' Mode 3 dispatches on row kind 6, 400 or 8, each showing one of three groups. Only
            ' Work(0) and Work(2), the first endpoint, are compared here, and only those two are
            ' updated.
            If CadData(WWorkLine, 0) = 6 Then

                ' For kind 6, the group visibility is set on every tick, while the coordinate
                ' boxes are filled only when the point changes.
                Group基準座標.Visible = True
                Group接合金物.Visible = False
                Group胴差し柱接合.Visible = False

                If Work(0) <> WWxx1 Or Work(2) <> WWyy1 Then
                    Work(0) = WWxx1
                    Work(2) = WWyy1

                    ' The point is shown with one decimal, and both offsets restart at 0.0.
                    TextＸ座標基準.Text = Format(WWxx1, "0.0")
                    TextＹ座標基準.Text = Format(WWyy1, "0.0")
                    TextＸ座標オフセット.Text = "0.0"
                    TextＹ座標オフセット.Text = "0.0"

                    Group基準座標.Select()

                End If
            ElseIf CadData(WWorkLine, 0) = 400 Then
                ' Kind 400: column 10 is compared with KanaITIRAN(0, 1) to KanaITIRAN(0, 9), each
                ' tied to one Radio接金 radio; a value equal to KanaITIRAN(0, 3) checks Radio接金14.
                ' With no match, the previously checked radio stays checked. Unlike kind 6,
                ' visibility here changes only with the point.
                If Work(0) <> WWxx1 Or Work(2) <> WWyy1 Then

                    Work(0) = WWxx1
                    Work(2) = WWyy1
                    Group基準座標.Visible = False
                    Group接合金物.Visible = True
                    Group胴差し柱接合.Visible = False
                    If CadData(WWorkLine, 10) = KanaITIRAN(0, 1) Then
                        Radio接金065.Checked = True
                    End If
                    If CadData(WWorkLine, 10) = KanaITIRAN(0, 2) Then
                        Radio接金10.Checked = True
                    End If
                    If CadData(WWorkLine, 10) = KanaITIRAN(0, 3) Then
                        Radio接金14.Checked = True
                    End If
                    If CadData(WWorkLine, 10) = KanaITIRAN(0, 4) Then
                        Radio接金16.Checked = True
                    End If
                    If CadData(WWorkLine, 10) = KanaITIRAN(0, 5) Then
                        Radio接金18.Checked = True
                    End If
                    If CadData(WWorkLine, 10) = KanaITIRAN(0, 6) Then
                        Radio接金28.Checked = True
                    End If
                    If CadData(WWorkLine, 10) = KanaITIRAN(0, 7) Then
                        Radio接金37.Checked = True
                    End If
                    If CadData(WWorkLine, 10) = KanaITIRAN(0, 8) Then
                        Radio接金47.Checked = True
                    End If
                    If CadData(WWorkLine, 10) = KanaITIRAN(0, 9) Then
                        Radio接金56.Checked = True
                    End If
                    Group基準座標.Select()

                End If

            ElseIf CadData(WWorkLine, 0) = 8 Then

                If Work(0) <> WWxx1 Or Work(2) <> WWyy1 Then

                    Work(0) = WWxx1
                    Work(2) = WWyy1
                    Group基準座標.Visible = False
                    Group接合金物.Visible = False
                    Group胴差し柱接合.Visible = True
                    Label出隅１.Text = ""
                    Label出隅２.Text = ""
                    ' Columns 9 and 10 choose the two label texts: 1 gives 出隅柱, and any other
                    ' value gives その他柱.
                    If CadData(WWorkLine, 9) = 1 Then
                        Label出隅１.Text = "出隅柱"
                    Else
                        Label出隅１.Text = "その他柱"
                    End If

                    If CadData(WWorkLine, 10) = 1 Then
                        Label出隅２.Text = "出隅柱"
                    Else
                        Label出隅２.Text = "その他柱"
                    End If

                    ' Column 11 values 1 or 31 pick RadioT1, 2 or 32 pick RadioT2, 33 picks
                    ' RadioT3, and anything else picks Radioなし. Each refresh therefore sets one of
                    ' the four.
                    If CadData(WWorkLine, 11) = 1 Or CadData(WWorkLine, 11) = 31 Then
                        RadioT1.Checked = True
                    ElseIf CadData(WWorkLine, 11) = 2 Or CadData(WWorkLine, 11) = 32 Then
                        RadioT2.Checked = True
                    ElseIf CadData(WWorkLine, 11) = 33 Then
                        RadioT3.Checked = True
                    Else
                        Radioなし.Checked = True
                    End If
                    Group基準座標.Select()
                End If
            End If

        ElseIf WorkSentakuSyile = 4 Then

            ' Mode 4. After an endpoint change, three radios are shown only when x or y is equal
            ' at both ends. A sloping line leaves every radio hidden and the boxes and buttons as
            ' they were.
            If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then

                Work(0) = WWxx1
                Work(1) = WWxx2
                Work(2) = WWyy1
                Work(3) = WWyy2

                ZahyoSantei()


                Radio基準ＬＵ.Visible = False
                Radio基準ＬＭ.Visible = False
                Radio基準ＬＤ.Visible = False
                Radio基準ＣＵ.Visible = False
                Radio基準ＣＭ.Visible = False
                Radio基準ＣＤ.Visible = False
                Radio基準ＲＵ.Visible = False
                Radio基準ＲＭ.Visible = False
                Radio基準ＲＤ.Visible = False

                If WWxx1 = WWxx2 Then
                    Radio基準ＣＵ.Visible = True
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＣＤ.Visible = True
                    TextＸ方向長.Enabled = False
                    TextＹ方向長.Enabled = True
                    TextＸ方向増減.Enabled = False
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = True
                    TextＹ方向増減.Text = "0.0"
                    Button1.Enabled = False
                    Button2.Enabled = True
                    Button4.Enabled = False
                    Button5.Enabled = True
                ElseIf WWyy1 = WWyy2 Then
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＬＭ.Visible = True
                    Radio基準ＲＭ.Visible = True
                    TextＸ方向長.Enabled = True
                    TextＹ方向長.Enabled = False
                    TextＸ方向増減.Enabled = True
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = False
                    TextＹ方向増減.Text = "0.0"
                    Button1.Enabled = True
                    Button2.Enabled = False
                    Button4.Enabled = True
                    Button5.Enabled = False
                End If

                ' The same keep-or-default test as in mode 1, but the default here is always 0
                ' with ＣＭ checked, whatever the direction. ＣＭ's Enabled state is not set in this
                ' mode, so it stays as an earlier branch left it.
                If Kijunten <> 0 Then
                    If Kijunten = 8 And Radio基準ＬＵ.Enabled = False Then
                    ElseIf Kijunten = 3 And Radio基準ＬＭ.Enabled = False Then
                    ElseIf Kijunten = 7 And Radio基準ＬＤ.Enabled = False Then
                    ElseIf Kijunten = 1 And Radio基準ＣＵ.Enabled = False Then
                    ElseIf Kijunten = 2 And Radio基準ＣＤ.Enabled = False Then
                    ElseIf Kijunten = 5 And Radio基準ＲＵ.Enabled = False Then
                    ElseIf Kijunten = 4 And Radio基準ＲＭ.Enabled = False Then
                    ElseIf Kijunten = 6 And Radio基準ＲＤ.Enabled = False Then

                    ElseIf Kijunten = 8 And Radio基準ＬＵ.Visible = False Then
                    ElseIf Kijunten = 3 And Radio基準ＬＭ.Visible = False Then
                    ElseIf Kijunten = 7 And Radio基準ＬＤ.Visible = False Then
                    ElseIf Kijunten = 1 And Radio基準ＣＵ.Visible = False Then
                    ElseIf Kijunten = 2 And Radio基準ＣＤ.Visible = False Then
                    ElseIf Kijunten = 5 And Radio基準ＲＵ.Visible = False Then
                    ElseIf Kijunten = 4 And Radio基準ＲＭ.Visible = False Then
                    ElseIf Kijunten = 6 And Radio基準ＲＤ.Visible = False Then
                    Else
                        GoTo LoopEND2
                    End If
                End If

                ' Example: with equal y and a stored 1, ＣＵ is hidden, so the code becomes 0 and ＣＭ
                ' is checked.
                Kijunten = 0
                Radio基準ＣＭ.Checked = True
                GoTo KijunEND2
LoopEND2:

                If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
                If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
                If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
                If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
                If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
                If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
                If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
                If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
                If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
KijunEND2:

                Button終了.Focus()
            End If

        ElseIf WorkSentakuSyile = 8 Then

            ' Mode 8 caches the row number in Work(0) instead of coordinates, so the block runs
            ' when a different row is picked. Every composite-zone box is cleared first, because
            ' the parsing below fills them only when column 12 or 13 holds ◇-separated data.
            If Work(0) <> WWorkLine Then

                Text合成ゾーン１種類.Text = ""
                Text合成ゾーン１床倍.Text = ""
                Text合成ゾーン１距離.Text = ""
                Text合成ゾーン１床量.Text = ""
                Text合成ゾーン２種類.Text = ""
                Text合成ゾーン２床倍.Text = ""
                Text合成ゾーン２距離.Text = ""
                Text合成ゾーン２床量.Text = ""
                Text合成ゾーン３種類.Text = ""
                Text合成ゾーン３床倍.Text = ""
                Text合成ゾーン３距離.Text = ""
                Text合成ゾーン３床量.Text = ""
                Text合成ゾーン４種類.Text = ""
                Text合成ゾーン４床倍.Text = ""
                Text合成ゾーン４距離.Text = ""
                Text合成ゾーン４床量.Text = ""
                Text合成ゾーン１３種類.Text = ""
                Text合成ゾーン１３床倍.Text = ""
                Text合成ゾーン１３距離.Text = ""
                Text合成ゾーン２４種類.Text = ""
                Text合成ゾーン２４床倍.Text = ""
                Text合成ゾーン２４距離.Text = ""

                Work(0) = WWorkLine

                Text区画名称.Text = CadData(WWorkLine, 5)

                ' Column 11 holds one or two distances. The part before ◇ goes to Text最短距離２ and
                ' the part after it to Text最短距離１, each with one decimal. A zero part is blanked,
                ' so 3.5◇0 leaves Text最短距離１ empty.
                If InStr(CadData(WWorkLine, 11), "◇") > 0 Then
                    Text最短距離２.Text = Format(Strings.Left(CadData(WWorkLine, 11), InStr(CadData(WWorkLine, 11), "◇") - 1), "0.0")
                    Text最短距離１.Text = Format(Mid(CadData(WWorkLine, 11), InStr(CadData(WWorkLine, 11), "◇") + 1), "0.0")
                    If Val(Text最短距離２.Text) = 0 Then
                        Text最短距離２.Text = ""
                    End If
                    If Val(Text最短距離１.Text) = 0 Then
                        Text最短距離１.Text = ""
                    End If
                Else
                    ' Without ◇, a positive value fills Text最短距離２ alone, and zero or non-numeric
                    ' text blanks both boxes.
                    If Val(CadData(WWorkLine, 11)) > 0 Then
                        Text最短距離２.Text = Format(CadData(WWorkLine, 11), "0.0")
                        Text最短距離１.Text = ""
                    Else
                        Text最短距離２.Text = ""
                        Text最短距離１.Text = ""
                    End If
                End If

                HanteiData = CadData(WWorkLine, 12)
                HanteiData2 = CadData(WWorkLine, 12)
                ' The text 0 or an empty field means no zone data, so the distance box is blanked.
                If HanteiData = "0" Or HanteiData = "" Then
                    Textゾーン１補正距離.Text = ""

                Else
                    ' With ◇ present, the field must hold twelve parts in order: the Textゾーン１補正距離
                    ' value; then kind, 床倍, distance and 床量 for zone 1; the same four for zone 3;
                    ' then kind, 床倍 and distance for zone 13, the last with no trailing ◇. With
                    ' fewer than eleven separators, InStr returns 0 and Strings.Left gets a length
                    ' of -1, which raises an ArgumentException.
                    If InStr(HanteiData, "◇") > 0 Then

                        ' Each step reads up to the next ◇, formats that part, then drops the part
                        ' and its ◇ with Mid. For 2.5◇A◇…, 2.5 goes in the box and A◇… is left for
                        ' the next step.
                        Textゾーン１補正距離.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.0")
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン１種類.Text = Trim(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1))
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        ' Numeric parts are formatted first and then blanked when zero, so a
                        ' stored 0 shows as an empty box rather than 0.00.
                        Text合成ゾーン１床倍.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.00")
                        If Val(Text合成ゾーン１床倍.Text) = 0 Then Text合成ゾーン１床倍.Text = ""
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン１距離.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.0")
                        If Val(Text合成ゾーン１距離.Text) = 0 Then Text合成ゾーン１距離.Text = ""
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン１床量.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.00")
                        If Val(Text合成ゾーン１床量.Text) = 0 Then Text合成ゾーン１床量.Text = ""
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン３種類.Text = Trim(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1))
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン３床倍.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.00")
                        If Val(Text合成ゾーン３床倍.Text) = 0 Then Text合成ゾーン３床倍.Text = ""
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン３距離.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.0")
                        If Val(Text合成ゾーン３距離.Text) = 0 Then Text合成ゾーン３距離.Text = ""

                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン３床量.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.00")
                        If Val(Text合成ゾーン３床量.Text) = 0 Then Text合成ゾーン３床量.Text = ""
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン１３種類.Text = Trim(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1))
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン１３床倍.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.00")
                        If Val(Text合成ゾーン１３床倍.Text) = 0 Then Text合成ゾーン１３床倍.Text = ""
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        ' The zone-13 distance is everything after the last ◇, read with Val, so
                        ' any trailing non-numeric text is ignored.
                        Text合成ゾーン１３距離.Text = Format(Val(HanteiData2), "0.0")
                        If Val(Text合成ゾーン１３距離.Text) = 0 Then Text合成ゾーン１３距離.Text = ""


                    Else
                        ' A plain number without ◇ fills only the distance box; the composite
                        ' boxes stay as cleared above.
                        Textゾーン１補正距離.Text = Format(Val(HanteiData), "0.0")

                    End If
                End If

                ' Column 13 uses the same twelve-part layout for zone 2, zone 4 and zone 24, with
                ' the same separator requirement.
                HanteiData = CadData(WWorkLine, 13)
                HanteiData2 = CadData(WWorkLine, 13)
                If HanteiData = "0" Or HanteiData = "" Then
                    Textゾーン２補正距離.Text = ""

                Else
                    If InStr(HanteiData, "◇") > 0 Then

                        Textゾーン２補正距離.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.0")
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン２種類.Text = Trim(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1))
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン２床倍.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.00")
                        If Val(Text合成ゾーン２床倍.Text) = 0 Then Text合成ゾーン２床倍.Text = ""
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン２距離.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.0")
                        If Val(Text合成ゾーン２距離.Text) = 0 Then Text合成ゾーン２距離.Text = ""
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン２床量.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.00")
                        If Val(Text合成ゾーン２床量.Text) = 0 Then Text合成ゾーン２床量.Text = ""
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン４種類.Text = Trim(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1))
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン４床倍.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.00")
                        If Val(Text合成ゾーン４床倍.Text) = 0 Then Text合成ゾーン４床倍.Text = ""
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン４距離.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.0")
                        If Val(Text合成ゾーン４距離.Text) = 0 Then Text合成ゾーン４距離.Text = ""

                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン４床量.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.00")
                        If Val(Text合成ゾーン４床量.Text) = 0 Then Text合成ゾーン４床量.Text = ""
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン２４種類.Text = Trim(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1))
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン２４床倍.Text = Format(Val(Strings.Left(HanteiData2, InStr(HanteiData2, "◇") - 1)), "0.00")
                        If Val(Text合成ゾーン２４床倍.Text) = 0 Then Text合成ゾーン２４床倍.Text = ""
                        HanteiData2 = Mid(HanteiData2, InStr(HanteiData2, "◇") + 1)

                        Text合成ゾーン２４距離.Text = Format(Val(HanteiData2), "0.0")
                        If Val(Text合成ゾーン２４距離.Text) = 0 Then Text合成ゾーン２４距離.Text = ""

                    Else
                        Textゾーン２補正距離.Text = Format(Val(HanteiData), "0.0")

                    End If
                End If

                ' Column 14 in the form 床倍◇kind fills the two zone-1 boxes; without ◇, both are
                ' blanked.
                If InStr(CadData(WWorkLine, 14), "◇") > 0 Then
                    Textゾーン１補正床倍.Text = Strings.Left(CadData(WWorkLine, 14), InStr(CadData(WWorkLine, 14), "◇") - 1)
                    Textゾーン１補正種類.Text = Mid(CadData(WWorkLine, 14), InStr(CadData(WWorkLine, 14), "◇") + 1)
                Else
                    Textゾーン１補正床倍.Text = ""
                    Textゾーン１補正種類.Text = ""
                End If

                ' Column 15 holds up to three parts: 床倍◇kind◇flag. A flag of exactly 1 ticks
                ' CheckBox3 and enables the zone-2 boxes and Label67, 71 and 72. Any other flag
                ' unticks it, disables those controls and blanks the three zone-2 boxes. Two
                ' parts, or no ◇ at all, leave CheckBox3 ticked and the controls enabled.
                If InStr(CadData(WWorkLine, 15), "◇") > 0 Then
                    Textゾーン２補正床倍.Text = Strings.Left(CadData(WWorkLine, 15), InStr(CadData(WWorkLine, 15), "◇") - 1)
                    HanteiData = Mid(CadData(WWorkLine, 15), InStr(CadData(WWorkLine, 15), "◇") + 1)
                    If InStr(HanteiData, "◇") > 0 Then
                        Textゾーン２補正種類.Text = Strings.Left(HanteiData, InStr(HanteiData, "◇") - 1)
                        HanteiData = Mid(HanteiData, InStr(HanteiData, "◇") + 1)
                        If HanteiData = "1" Then
                            CheckBox3.Checked = True
                            Textゾーン２補正距離.Enabled = True
                            Textゾーン２補正床倍.Enabled = True
                            Textゾーン２補正種類.Enabled = True
                            Label67.Enabled = True
                            Label71.Enabled = True
                            Label72.Enabled = True
                        Else
                            CheckBox3.Checked = False
                            ' This runs after the column 13 parse, so the blank overrides the
                            ' distance shown from there.
                            Textゾーン２補正距離.Text = ""
                            Textゾーン２補正床倍.Text = ""
                            Textゾーン２補正種類.Text = ""
                            Textゾーン２補正距離.Enabled = False
                            Textゾーン２補正床倍.Enabled = False
                            Textゾーン２補正種類.Enabled = False
                            Label67.Enabled = False
                            Label71.Enabled = False
                            Label72.Enabled = False
                        End If
                    Else
                        Textゾーン２補正種類.Text = HanteiData
                        CheckBox3.Checked = True
                        Textゾーン２補正距離.Enabled = True
                        Textゾーン２補正床倍.Enabled = True
                        Textゾーン２補正種類.Enabled = True
                        Label67.Enabled = True
                        Label71.Enabled = True
                        Label72.Enabled = True
                    End If
                Else
                    Textゾーン２補正床倍.Text = ""
                    Textゾーン２補正種類.Text = ""
                    CheckBox3.Checked = True
                    Textゾーン２補正距離.Enabled = True
                    Textゾーン２補正床倍.Enabled = True
                    Textゾーン２補正種類.Enabled = True
                    Label67.Enabled = True
                    Label71.Enabled = True
                    Label72.Enabled = True
                End If

                ' Area from column 10 with two decimals; non-numeric text reads as 0 and shows as
                ' 0.00.
                Text区画面積.Text = Format(Val(CadData(WWorkLine, 10)), "0.00")

                ' Called before X_Zahyo and Y_Zahyo are read below.
                YukaKukakuKyori()
                ' Column 6 of 1: the label gets |Y_Zahyo(0) - Y_Zahyo(1)|. X_L(0) gets |X_Zahyo(0)
                ' - X_Zahyo(1)| plus |X_Zahyo(4) - X_Zahyo(5)| when those two differ. X_L(1) is
                ' built the same way from indexes 2, 3, 6 and 7. Label最短距離 then shows the larger
                ' value, so 3.0 and 4.5 give 4.5.
                If CadData(WWorkLine, 6) = 1 Then
                    Label区画線間距離.Text = Math.Abs(Y_Zahyo(0) - Y_Zahyo(1))
                    If X_Zahyo(4) = X_Zahyo(5) Then
                        X_L(0) = Math.Abs(X_Zahyo(0) - X_Zahyo(1))
                    Else
                        X_L(0) = Math.Abs(X_Zahyo(0) - X_Zahyo(1)) + Math.Abs(X_Zahyo(4) - X_Zahyo(5))
                    End If
                    If X_Zahyo(6) = X_Zahyo(7) Then
                        X_L(1) = Math.Abs(X_Zahyo(2) - X_Zahyo(3))
                    Else
                        X_L(1) = Math.Abs(X_Zahyo(2) - X_Zahyo(3)) + Math.Abs(X_Zahyo(6) - X_Zahyo(7))
                    End If

                    If X_L(0) < X_L(1) Then
                        Label最短距離.Text = X_L(1)
                    Else
                        Label最短距離.Text = X_L(0)
                    End If
                    ' The two base-point radios are labelled 左 and 右 here, or 上 and 下 for column 6
                    ' of 2. The editable distance starts as the value in Label最短距離.
                    Radio壁線方向基点1.Text = "左"
                    Radio壁線方向基点2.Text = "右"
                    Text壁線方向距離変更.Text = Label最短距離.Text

                ElseIf CadData(WWorkLine, 6) = 2 Then
                    Label区画線間距離.Text = Math.Abs(X_Zahyo(0) - X_Zahyo(1))
                    If Y_Zahyo(4) = Y_Zahyo(5) Then
                        Y_L(0) = Math.Abs(Y_Zahyo(0) - Y_Zahyo(1))
                    Else
                        Y_L(0) = Math.Abs(Y_Zahyo(0) - Y_Zahyo(1)) + Math.Abs(Y_Zahyo(4) - Y_Zahyo(5))
                    End If
                    If Y_Zahyo(6) = Y_Zahyo(7) Then
                        Y_L(1) = Math.Abs(Y_Zahyo(2) - Y_Zahyo(3))
                    Else
                        Y_L(1) = Math.Abs(Y_Zahyo(2) - Y_Zahyo(3)) + Math.Abs(Y_Zahyo(6) - Y_Zahyo(7))
                    End If

                    If Y_L(0) < Y_L(1) Then
                        Label最短距離.Text = Y_L(1)
                    Else
                        Label最短距離.Text = Y_L(0)
                    End If
                    Radio壁線方向基点1.Text = "上"
                    Radio壁線方向基点2.Text = "下"
                    Text壁線方向距離変更.Text = Label最短距離.Text

                End If

                ' On every refresh, both recall buttons are enabled and the first base-point radio
                ' is checked and highlighted in 192,255,255.
                Button呼出.Enabled = True
                Button呼出2.Enabled = True
                Radio壁線方向基点1.Checked = True
                Radio壁線方向基点1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                Button終了.Focus()

                ' Column 12 is read again to choose the follow-up calls. An empty or 0 field runs
                ' ZoonCount1. Otherwise, while Button呼出2 shows 呼出2, Button呼出結果 runs and i becomes
                ' 1.
                HanteiData = CadData(WWorkLine, 12)

                If HanteiData = "0" Or HanteiData = "" Then
                    ZoonCount1()
                ElseIf Button呼出2.Text = "呼出2" Then
                    i = 1
                    Call Button呼出結果()
                End If

                ' i keeps Button呼出結果 from running a second time in one refresh when Button呼出 shows
                ' 戻る1.
                If i = 0 And Button呼出.Text = "戻る1" Then
                    Call Button呼出結果()
                End If

                ' Button呼出結果2 runs whenever Button呼出2 shows 戻る2. The button text is read after the
                ' calls above, so any change they make to it counts here.
                If Button呼出2.Text = "戻る2" Then
                    Call Button呼出結果2()
                End If

                ' When ZokuseiHensyu1FormChk is True, zokuseihensyu1 is closed each time a new row
                ' is loaded.
                If ZokuseiHensyu1FormChk = True Then
                    zokuseihensyu1.Close()
                End If
                Group床区画.Select()

            End If

        ElseIf WorkSentakuSyile = 9 Then

            ' Mode 9 repeats the mode 1 steps for the radios, boxes, length and Kijunten. It then
            ' loads the 準壁 and 性能壁 radios and the 面材 label from the row.
            If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then

                Work(0) = WWxx1
                Work(1) = WWxx2
                Work(2) = WWyy1
                Work(3) = WWyy2

                ZahyoSantei()

                Radio基準ＬＵ.Visible = False
                Radio基準ＬＭ.Visible = False
                Radio基準ＬＤ.Visible = False
                Radio基準ＣＵ.Visible = False
                Radio基準ＣＭ.Visible = False
                Radio基準ＣＤ.Visible = False
                Radio基準ＲＵ.Visible = False
                Radio基準ＲＭ.Visible = False
                Radio基準ＲＤ.Visible = False
                Radio基準ＣＭ.Enabled = False
                Radio基準ＣＭ.BackColor = System.Drawing.Color.DarkGray

                If WWxx1 = WWxx2 Then
                    Radio基準ＣＵ.Visible = True
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＣＤ.Visible = True
                    TextＹ方向長.Enabled = True
                    TextＸ方向長.Enabled = False
                    Text斜め軸長.Enabled = False
                    TextＸ方向増減.Enabled = False
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = True
                    TextＹ方向増減.Text = "0.0"
                    Text斜め軸増減.Enabled = False
                    Text斜め軸増減.Text = "0.0"
                    Button1.Enabled = False
                    Button2.Enabled = True
                    Button3.Enabled = False
                    Button4.Enabled = False
                    Button5.Enabled = True
                    Button6.Enabled = False
                ElseIf WWyy1 = WWyy2 Then
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＬＭ.Visible = True
                    Radio基準ＲＭ.Visible = True
                    TextＸ方向長.Enabled = True
                    TextＹ方向長.Enabled = False
                    Text斜め軸長.Enabled = False
                    TextＸ方向増減.Enabled = True
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = False
                    TextＹ方向増減.Text = "0.0"
                    Text斜め軸増減.Enabled = False
                    Text斜め軸増減.Text = "0.0"
                    Button1.Enabled = True
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Button4.Enabled = True
                    Button5.Enabled = False
                    Button6.Enabled = False
                Else
                    If WWyy1 < WWyy2 Then

                        If WWxx1 < WWxx2 Then
                            Radio基準ＬＤ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＵ.Visible = True
                        Else
                            Radio基準ＬＵ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＤ.Visible = True
                        End If

                    ElseIf WWyy1 > WWyy2 Then

                        If WWxx1 < WWxx2 Then
                            Radio基準ＬＵ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＤ.Visible = True
                        Else
                            Radio基準ＬＤ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＵ.Visible = True
                        End If

                    End If

                    TextＸ方向長.Enabled = True
                    TextＹ方向長.Enabled = True
                    Text斜め軸長.Enabled = True
                    TextＸ方向増減.Enabled = True
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = True
                    TextＹ方向増減.Text = "0.0"
                    Text斜め軸増減.Enabled = True
                    Text斜め軸増減.Text = "0.0"
                    Button1.Enabled = True
                    Button2.Enabled = True
                    Button3.Enabled = True
                    Button4.Enabled = True
                    Button5.Enabled = True
                    Button6.Enabled = True
                End If

                ' Same truncated one-decimal length as mode 1; for example, 5.01 becomes 5.0.
                KabeKobaiXY = Fix((Math.Sqrt(Math.Abs(WWxx1 - WWxx2) ^ 2 + Math.Abs(WWyy1 - WWyy2) ^ 2) + 0.01) * 10) / 10

                KabeKobaiX = WWxx2 - WWxx1
                KabeKobaiY = WWyy2 - WWyy1
                Text斜め軸長.Text = Format(KabeKobaiXY, "0.0")
                If KabeKobaiX = 0 Or KabeKobaiY = 0 Or KabeKobaiXY = 0 Then
                    Button7.Enabled = False
                Else
                    Button7.Enabled = True
                End If

                ' Same keep-or-default rule for Kijunten as in mode 1, with the same code-to-radio
                ' mapping.
                If Kijunten <> 0 Then
                    If Kijunten = 8 And Radio基準ＬＵ.Enabled = False Then
                    ElseIf Kijunten = 3 And Radio基準ＬＭ.Enabled = False Then
                    ElseIf Kijunten = 7 And Radio基準ＬＤ.Enabled = False Then
                    ElseIf Kijunten = 1 And Radio基準ＣＵ.Enabled = False Then
                    ElseIf Kijunten = 2 And Radio基準ＣＤ.Enabled = False Then
                    ElseIf Kijunten = 5 And Radio基準ＲＵ.Enabled = False Then
                    ElseIf Kijunten = 4 And Radio基準ＲＭ.Enabled = False Then
                    ElseIf Kijunten = 6 And Radio基準ＲＤ.Enabled = False Then

                    ElseIf Kijunten = 8 And Radio基準ＬＵ.Visible = False Then
                    ElseIf Kijunten = 3 And Radio基準ＬＭ.Visible = False Then
                    ElseIf Kijunten = 7 And Radio基準ＬＤ.Visible = False Then
                    ElseIf Kijunten = 1 And Radio基準ＣＵ.Visible = False Then
                    ElseIf Kijunten = 2 And Radio基準ＣＤ.Visible = False Then
                    ElseIf Kijunten = 5 And Radio基準ＲＵ.Visible = False Then
                    ElseIf Kijunten = 4 And Radio基準ＲＭ.Visible = False Then
                    ElseIf Kijunten = 6 And Radio基準ＲＤ.Visible = False Then
                    Else
                        GoTo LoopEND3
                    End If
                End If

                If WWxx1 = WWxx2 Then
                    Kijunten = 1
                    Radio基準ＣＵ.Checked = True
                ElseIf WWyy1 = WWyy2 Then
                    Kijunten = 3
                    Radio基準ＬＭ.Checked = True
                ElseIf WWyy1 < WWyy2 Then

                    If WWxx1 < WWxx2 Then
                        If Kijunten <> 5 And Kijunten <> 7 Then
                            Kijunten = 5
                            Radio基準ＲＵ.Checked = True
                        End If
                    Else
                        If Kijunten <> 6 And Kijunten <> 8 Then
                            Kijunten = 6
                            Radio基準ＲＤ.Checked = True
                        End If
                    End If
                ElseIf WWyy1 > WWyy2 Then

                    If WWxx1 < WWxx2 Then
                        If Kijunten <> 6 And Kijunten <> 8 Then
                            Kijunten = 6
                            Radio基準ＲＤ.Checked = True
                        End If
                    Else
                        If Kijunten <> 5 And Kijunten <> 7 Then
                            Kijunten = 5
                            Radio基準ＲＵ.Checked = True
                        End If

                    End If

                End If
                GoTo KijunEND3
LoopEND3:

                If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
                If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
                If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
                If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
                If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
                If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
                If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
                If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
                If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
KijunEND3:


                ' Column 10 minus 1 indexes RadioButton準壁1 to 6 (values 1 to 6), and column 9
                ' minus 1 indexes the five 性能壁 radios (values 1 to 5). A column 10 value of 3
                ' checks 準壁3. Other values check nothing, leaving the previous radio checked.
                If CadData(WWorkLine, 10) - 1 = 0 Then RadioButton準壁1.Checked = True
                If CadData(WWorkLine, 10) - 1 = 1 Then RadioButton準壁2.Checked = True
                If CadData(WWorkLine, 10) - 1 = 2 Then RadioButton準壁3.Checked = True
                If CadData(WWorkLine, 10) - 1 = 3 Then RadioButton準壁4.Checked = True
                If CadData(WWorkLine, 10) - 1 = 4 Then RadioButton準壁5.Checked = True
                If CadData(WWorkLine, 10) - 1 = 5 Then RadioButton準壁6.Checked = True
                If CadData(WWorkLine, 9) - 1 = 0 Then Radio性能壁準耐.Checked = True
                If CadData(WWorkLine, 9) - 1 = 1 Then Radio性能壁掃出.Checked = True
                If CadData(WWorkLine, 9) - 1 = 2 Then Radio性能壁腰大.Checked = True
                If CadData(WWorkLine, 9) - 1 = 3 Then Radio性能壁腰中.Checked = True
                If CadData(WWorkLine, 9) - 1 = 4 Then Radio性能壁小窓.Checked = True

                ' A column 10 value below 6 is looked up in MenZaiSeino at that value minus 1, so
                ' it has to be at least 1. Values 13 to 15 and 23 to 25 get fixed labels built
                ' from the tens and units digits, so 14 gives ①+④. Values 6 to 12 and 16 to 22
                ' leave the label unchanged.
                If CadData(WWorkLine, 10) < 6 Then
                    Label面材.Text = MenZaiSeino(CadData(WWorkLine, 10) - 1, 0)
                ElseIf CadData(WWorkLine, 10) = 13 Then
                    Label面材.Text = "①+③"
                ElseIf CadData(WWorkLine, 10) = 14 Then
                    Label面材.Text = "①+④"
                ElseIf CadData(WWorkLine, 10) = 15 Then
                    Label面材.Text = "①+⑤"
                ElseIf CadData(WWorkLine, 10) = 23 Then
                    Label面材.Text = "②+③"
                ElseIf CadData(WWorkLine, 10) = 24 Then
                    Label面材.Text = "②+④"
                ElseIf CadData(WWorkLine, 10) = 25 Then
                    Label面材.Text = "②+⑤"
                End If
                ' Column 5 with at least one integer digit and two decimals, so 0.5 shows as 0.50.
                Label性能壁倍率.Text = Format(CadData(WWorkLine, 5), "#0.00")
                Button終了.Focus()
            End If

        ElseIf WorkSentakuSyile = 10 Then
            ' Mode 10 sets enablement on every tick. Under the grouped condition (And before Or,
            ' as above) the boxes are blanked and everything except Group用途 is locked. Otherwise,
            ' if something is selected, the geometry groups are opened.
            If SentakuKaku3Count > 0 Or SentakuTakakuYukaCount > 0 Or SentakuKaku4Count > 0 And KaitenChk = True Then

                TextＸ方向長.Text = ""
                TextＹ方向長.Text = ""
                TextＸ方向増減.Text = ""
                TextＹ方向増減.Text = ""
                Text斜め軸長.Text = ""
                Text斜め軸増減.Text = ""
                TextＸ座標基準.Text = ""
                TextＹ座標基準.Text = ""
                TextＸ座標オフセット.Text = ""
                TextＹ座標オフセット.Text = ""
                Button1.Enabled = False
                Button4.Enabled = False
                Button2.Enabled = False
                Button5.Enabled = False
                Button3.Enabled = False
                Button6.Enabled = False
                Group基準点.Enabled = False
                Group壁倍率.Enabled = False
                Check仕様読込.Enabled = False
                Group大きさ.Enabled = False
                Group基準座標.Enabled = False
                Group用途.Enabled = True

            ElseIf SentakuZumiChk = True Then
                Group基準点.Enabled = True
                Group壁倍率.Enabled = True
                Check仕様読込.Enabled = True
                Group大きさ.Enabled = True
                Group基準座標.Enabled = True
            End If

            ' On an endpoint change, all nine radios are shown and the stored Kijunten radio is
            ' checked as it stands; no default is chosen in this mode.
            If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then

                Work(0) = WWxx1
                Work(1) = WWxx2
                Work(2) = WWyy1
                Work(3) = WWyy2
                ZahyoSantei()

                Radio基準ＬＵ.Visible = True
                Radio基準ＬＭ.Visible = True
                Radio基準ＬＤ.Visible = True
                Radio基準ＣＵ.Visible = True
                Radio基準ＣＭ.Visible = True
                Radio基準ＣＤ.Visible = True
                Radio基準ＲＵ.Visible = True
                Radio基準ＲＭ.Visible = True
                Radio基準ＲＤ.Visible = True

                ' A Situmei value equal to the text 1 picks Radio用途バルコニー; any other value,
                ' including empty, picks Radio用途その他.
                If Situmei = "1" Then
                    Radio用途バルコニー.Checked = True
                Else
                    Radio用途その他.Checked = True
                End If

                If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
                If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
                If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
                If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
                If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
                If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
                If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
                If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
                If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
                Button終了.Focus()
            End If

        ElseIf WorkSentakuSyile = 11 Then

            ' Mode 11 caches the row number in WorkNO, not in Work. WorkNO is updated even when
            ' the row is neither kind 12 nor kind 13, so such a row is not examined again on later
            ' ticks.
            If WorkNO <> WWorkLine Then

                ' Kind 12 opens the 火打 controls and shuts, unchecks and recolours every 面材 radio.
                ' Column 9 values 0 to 5 then check Radio火打金１ to ３ and Radio火打木１ to ３, in that
                ' order.
                If CadData(WWorkLine, 0) = 12 Then

                    Group火打梁.Enabled = True
                    GroupBox25.Enabled = True
                    Radio火打金１.Enabled = True
                    Radio火打金２.Enabled = True
                    Radio火打金３.Enabled = True
                    Radio火打木１.Enabled = True
                    Radio火打木２.Enabled = True
                    Radio火打木３.Enabled = True
                    Text火打Ｘオフセット.Enabled = True
                    Text火打Ｙオフセット.Enabled = True
                    Group水平構面.Enabled = False
                    Radio面材１.Enabled = False
                    Radio面材２.Enabled = False
                    Radio面材３.Enabled = False
                    Radio面材４.Enabled = False
                    Radio面材５.Enabled = False
                    Radio面材６.Enabled = False
                    Radio面材７.Enabled = False
                    Radio面材８.Enabled = False
                    Radio面材９.Enabled = False
                    Radio面材１０.Enabled = False
                    Radio面材１１.Enabled = False
                    Radio面材１２.Enabled = False
                    Radio面材１３.Enabled = False
                    Radio面材１４.Enabled = False
                    Radio面材１５.Enabled = False
                    Radio面材１６.Enabled = False
                    Radio面材１７.Enabled = False
                    Radio面材１８.Enabled = False
                    Radio面材１９.Enabled = False
                    Radio面材２０.Enabled = False
                    Radio面材０.Enabled = False
                    Radio面材４１.Enabled = False
                    Radio面材４２.Enabled = False
                    Radio面材４３.Enabled = False
                    Radio面材４４.Enabled = False
                    Radio面材４５.Enabled = False
                    Radio面材１.Checked = False
                    Radio面材２.Checked = False
                    Radio面材３.Checked = False
                    Radio面材４.Checked = False
                    Radio面材５.Checked = False
                    Radio面材６.Checked = False
                    Radio面材７.Checked = False
                    Radio面材８.Checked = False
                    Radio面材９.Checked = False
                    Radio面材１０.Checked = False
                    Radio面材１１.Checked = False
                    Radio面材１２.Checked = False
                    Radio面材１３.Checked = False
                    Radio面材１４.Checked = False
                    Radio面材１５.Checked = False
                    Radio面材１６.Checked = False
                    Radio面材１７.Checked = False
                    Radio面材１８.Checked = False
                    Radio面材１９.Checked = False
                    Radio面材２０.Checked = False
                    Radio面材０.Checked = False
                    Radio面材４１.Checked = False
                    Radio面材４２.Checked = False
                    Radio面材４３.Checked = False
                    Radio面材４４.Checked = False
                    Radio面材４５.Checked = False
                    Radio面材１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材５.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材６.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材７.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材８.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材９.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材１０.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材１１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材１２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材１３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材１４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材１５.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材１６.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材１７.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材１８.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材１９.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材２０.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材０.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材４１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材４２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材４３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材４４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio面材４５.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)

                    If CadData(WWorkLine, 9) = 0 Then
                        Radio火打金１.Checked = True
                    End If
                    If CadData(WWorkLine, 9) = 1 Then
                        Radio火打金２.Checked = True
                    End If
                    If CadData(WWorkLine, 9) = 2 Then
                        Radio火打金３.Checked = True
                    End If
                    If CadData(WWorkLine, 9) = 3 Then
                        Radio火打木１.Checked = True
                    End If
                    If CadData(WWorkLine, 9) = 4 Then
                        Radio火打木２.Checked = True
                    End If
                    If CadData(WWorkLine, 9) = 5 Then
                        Radio火打木３.Checked = True
                    End If
                ElseIf CadData(WWorkLine, 0) = 13 Then

                    ' Kind 13 is the reverse: the 火打 radios are shut, unchecked and recoloured,
                    ' the offsets reset to 0.0 and locked, and the 面材 radios １ to ２０ and ０ opened.
                    Group火打梁.Enabled = False
                    GroupBox25.Enabled = False
                    Radio火打金１.Enabled = False
                    Radio火打金２.Enabled = False
                    Radio火打金３.Enabled = False
                    Radio火打木１.Enabled = False
                    Radio火打木２.Enabled = False
                    Radio火打木３.Enabled = False
                    Radio火打金１.Checked = False
                    Radio火打金２.Checked = False
                    Radio火打金３.Checked = False
                    Radio火打木１.Checked = False
                    Radio火打木２.Checked = False
                    Radio火打木３.Checked = False
                    Radio火打金１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio火打金２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio火打金３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio火打木１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio火打木２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Radio火打木３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Text火打Ｘオフセット.Text = "0.0"
                    Text火打Ｙオフセット.Text = "0.0"
                    Text火打Ｘオフセット.Enabled = False
                    Text火打Ｙオフセット.Enabled = False

                    Group水平構面.Enabled = True
                    Radio面材１.Enabled = True
                    Radio面材２.Enabled = True
                    Radio面材３.Enabled = True
                    Radio面材４.Enabled = True
                    Radio面材５.Enabled = True
                    Radio面材６.Enabled = True
                    Radio面材７.Enabled = True
                    Radio面材８.Enabled = True
                    Radio面材９.Enabled = True
                    Radio面材１０.Enabled = True
                    Radio面材１１.Enabled = True
                    Radio面材１２.Enabled = True
                    Radio面材１３.Enabled = True
                    Radio面材１４.Enabled = True
                    Radio面材１５.Enabled = True
                    Radio面材１６.Enabled = True
                    Radio面材１７.Enabled = True
                    Radio面材１８.Enabled = True
                    Radio面材１９.Enabled = True
                    Radio面材２０.Enabled = True
                    Radio面材０.Enabled = True

                    ' Each of Radio面材４１ to ４５ is enabled only when its TokuYukaSiyo row has a
                    ' non-empty first entry and a non-zero numeric second entry. For example, a
                    ' TokuYukaSiyo(2, 1) of 0 keeps ４３ disabled.
                    If TokuYukaSiyo(0, 0) = "" Or Val(TokuYukaSiyo(0, 1)) = 0 Then
                        Radio面材４１.Enabled = False
                    Else
                        Radio面材４１.Enabled = True
                    End If
                    If TokuYukaSiyo(1, 0) = "" Or Val(TokuYukaSiyo(1, 1)) = 0 Then
                        Radio面材４２.Enabled = False
                    Else
                        Radio面材４２.Enabled = True
                    End If
                    If TokuYukaSiyo(2, 0) = "" Or Val(TokuYukaSiyo(2, 1)) = 0 Then
                        Radio面材４３.Enabled = False
                    Else
                        Radio面材４３.Enabled = True
                    End If
                    If TokuYukaSiyo(3, 0) = "" Or Val(TokuYukaSiyo(3, 1)) = 0 Then
                        Radio面材４４.Enabled = False
                    Else
                        Radio面材４４.Enabled = True
                    End If
                    If TokuYukaSiyo(4, 0) = "" Or Val(TokuYukaSiyo(4, 1)) = 0 Then
                        Radio面材４５.Enabled = False
                    Else
                        Radio面材４５.Enabled = True
                    End If


                    ' Column 10 minus 1 indexes the 面材 radios: values 1 to 20 give １ to ２０, 21
                    ' gives ０, and 22 to 26 give ４１ to ４５. For example, 22 - 1 = 21 checks
                    ' Radio面材４１.
                    If CadData(WWorkLine, 10) - 1 = 0 Then
                        Radio面材１.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 1 Then
                        Radio面材２.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 2 Then
                        Radio面材３.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 3 Then
                        Radio面材４.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 4 Then
                        Radio面材５.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 5 Then
                        Radio面材６.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 6 Then
                        Radio面材７.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 7 Then
                        Radio面材８.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 8 Then
                        Radio面材９.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 9 Then
                        Radio面材１０.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 10 Then
                        Radio面材１１.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 11 Then
                        Radio面材１２.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 12 Then
                        Radio面材１３.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 13 Then
                        Radio面材１４.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 14 Then
                        Radio面材１５.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 15 Then
                        Radio面材１６.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 16 Then
                        Radio面材１７.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 17 Then
                        Radio面材１８.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 18 Then
                        Radio面材１９.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 19 Then
                        Radio面材２０.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 20 Then
                        Radio面材０.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 21 Then
                        Radio面材４１.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 22 Then
                        Radio面材４２.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 23 Then
                        Radio面材４３.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 24 Then
                        Radio面材４４.Checked = True
                    End If
                    If CadData(WWorkLine, 10) - 1 = 25 Then
                        Radio面材４５.Checked = True
                    End If

                End If
                WorkNO = WWorkLine
                Button終了.Focus()
            End If

        ElseIf WorkSentakuSyile = 2 And WorkStyle = 6 Then
            ' Mode 2 with WorkStyle 6 runs on every tick with no cache and returns before the
            ' drawing step. A positive SinWorkLine shows the name for that SinData row; otherwise
            ' the label and Text任意軸名 are both blanked.
            If SinWorkLine > 0 Then
                ' Kind 1 rows get an X name. The default menu item or an XJikumei of 0 gives X
                ' followed by column 9, so column 9 of 3 gives X3. An XJikumei of 3 gives column 9
                ' alone. Any other XJikumei value sets JikumeiHoko to 1 and JikumeiSuji, calls
                ' JikumeiHenko, and takes JikuNameHen.
                If SinData(SinWorkLine, 0) = 1 Then
                    If maincad.デフォルトToolStripMenuItem.Checked = True Then
                        Jikumei = "X" & SinData(SinWorkLine, 9)
                    Else
                        If XJikumei = 0 Then
                            Jikumei = "X" & SinData(SinWorkLine, 9)
                        ElseIf XJikumei = 3 Then
                            Jikumei = SinData(SinWorkLine, 9)
                        Else
                            ' Both inputs are assigned before JikumeiHenko is called, and the
                            ' result is read from JikuNameHen after it returns.
                            JikumeiHoko = 1
                            JikumeiSuji = SinData(SinWorkLine, 9)
                            Call JikumeiHenko()
                            Jikumei = JikuNameHen
                        End If
                    End If
                    Label通り芯元.Text = Jikumei

                ElseIf SinData(SinWorkLine, 0) = 2 Then
                    ' Kind 2 rows follow the same rules with Y, YJikumei and a JikumeiHoko of 2. A
                    ' row of any other kind leaves Label通り芯元 as it was.
                    If maincad.デフォルトToolStripMenuItem.Checked = True Then
                        Jikumei = "Y" & SinData(SinWorkLine, 9)
                    Else
                        If YJikumei = 0 Then
                            Jikumei = "Y" & SinData(SinWorkLine, 9)
                        ElseIf YJikumei = 3 Then
                            Jikumei = SinData(SinWorkLine, 9)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = SinData(SinWorkLine, 9)
                            Call JikumeiHenko()
                            Jikumei = JikuNameHen
                        End If
                    End If
                    Label通り芯元.Text = Jikumei
                End If
            Else
                Label通り芯元.Text = ""
                Text任意軸名.Text = ""
            End If
            ' Returns before the early-return checks and the circle drawing below.
            Return

        ElseIf WorkSentakuSyile = 12 Then

            ' Mode 12 repeats the mode 1 radio, box, length and Kijunten steps without loading any
            ' attributes.
            If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then

                Work(0) = WWxx1
                Work(1) = WWxx2
                Work(2) = WWyy1
                Work(3) = WWyy2

                ZahyoSantei()

                Radio基準ＬＵ.Visible = False
                Radio基準ＬＭ.Visible = False
                Radio基準ＬＤ.Visible = False
                Radio基準ＣＵ.Visible = False
                Radio基準ＣＭ.Visible = False
                Radio基準ＣＤ.Visible = False
                Radio基準ＲＵ.Visible = False
                Radio基準ＲＭ.Visible = False
                Radio基準ＲＤ.Visible = False
                ' As in modes 1 and 9, ＣＭ is disabled and greyed before three radios are shown.
                Radio基準ＣＭ.Enabled = False
                Radio基準ＣＭ.BackColor = System.Drawing.Color.DarkGray

                If WWxx1 = WWxx2 Then
                    Radio基準ＣＵ.Visible = True
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＣＤ.Visible = True
                    TextＹ方向長.Enabled = True
                    TextＸ方向長.Enabled = False
                    Text斜め軸長.Enabled = False
                    TextＸ方向増減.Enabled = False
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = True
                    TextＹ方向増減.Text = "0.0"
                    Text斜め軸増減.Enabled = False
                    Text斜め軸増減.Text = "0.0"
                    Button1.Enabled = False
                    Button2.Enabled = True
                    Button3.Enabled = False
                    Button4.Enabled = False
                    Button5.Enabled = True
                    Button6.Enabled = False
                    Label2.Enabled = False
                    Label3.Enabled = True
                    Label6.Enabled = True
                ElseIf WWyy1 = WWyy2 Then
                    Radio基準ＬＭ.Visible = True
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＲＭ.Visible = True
                    TextＸ方向長.Enabled = True
                    TextＹ方向長.Enabled = False
                    Text斜め軸長.Enabled = False
                    TextＸ方向増減.Enabled = True
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = False
                    TextＹ方向増減.Text = "0.0"
                    Text斜め軸増減.Enabled = False
                    Text斜め軸増減.Text = "0.0"
                    Button1.Enabled = True
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Button4.Enabled = True
                    Button5.Enabled = False
                    Button6.Enabled = False
                    Label2.Enabled = True
                    Label3.Enabled = False
                    Label6.Enabled = True
                Else
                    If WWyy1 < WWyy2 Then

                        If WWxx1 < WWxx2 Then
                            Radio基準ＬＤ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＵ.Visible = True
                        Else
                            Radio基準ＬＵ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＤ.Visible = True
                        End If

                    ElseIf WWyy1 > WWyy2 Then

                        If WWxx1 < WWxx2 Then
                            Radio基準ＬＵ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＤ.Visible = True
                        Else
                            Radio基準ＬＤ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＵ.Visible = True
                        End If

                    End If

                    TextＸ方向長.Enabled = True
                    TextＹ方向長.Enabled = True
                    Text斜め軸長.Enabled = True
                    TextＸ方向増減.Enabled = True
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = True
                    TextＹ方向増減.Text = "0.0"
                    Text斜め軸増減.Enabled = True
                    Text斜め軸増減.Text = "0.0"
                    Button1.Enabled = True
                    Button2.Enabled = True
                    Button3.Enabled = True
                    Button4.Enabled = True
                    Button5.Enabled = True
                    Button6.Enabled = True
                    Label2.Enabled = True
                    Label3.Enabled = True
                    Label6.Enabled = True
                End If

                ' Same truncated one-decimal length as mode 1.
                KabeKobaiXY = Fix((Math.Sqrt(Math.Abs(WWxx1 - WWxx2) ^ 2 + Math.Abs(WWyy1 - WWyy2) ^ 2) + 0.01) * 10) / 10

                KabeKobaiX = WWxx2 - WWxx1
                KabeKobaiY = WWyy2 - WWyy1
                Text斜め軸長.Text = Format(KabeKobaiXY, "0.0")
                ' Label4 follows Button7: both are enabled only for a sloping line of non-zero
                ' length.
                If KabeKobaiX = 0 Or KabeKobaiY = 0 Or KabeKobaiXY = 0 Then
                    Button7.Enabled = False
                    Label4.Enabled = False
                Else
                    Button7.Enabled = True
                    Label4.Enabled = True
                End If

                If Kijunten <> 0 Then
                    If Kijunten = 8 And Radio基準ＬＵ.Enabled = False Then
                    ElseIf Kijunten = 3 And Radio基準ＬＭ.Enabled = False Then
                    ElseIf Kijunten = 7 And Radio基準ＬＤ.Enabled = False Then
                    ElseIf Kijunten = 1 And Radio基準ＣＵ.Enabled = False Then
                    ElseIf Kijunten = 2 And Radio基準ＣＤ.Enabled = False Then
                    ElseIf Kijunten = 5 And Radio基準ＲＵ.Enabled = False Then
                    ElseIf Kijunten = 4 And Radio基準ＲＭ.Enabled = False Then
                    ElseIf Kijunten = 6 And Radio基準ＲＤ.Enabled = False Then

                    ElseIf Kijunten = 8 And Radio基準ＬＵ.Visible = False Then
                    ElseIf Kijunten = 3 And Radio基準ＬＭ.Visible = False Then
                    ElseIf Kijunten = 7 And Radio基準ＬＤ.Visible = False Then
                    ElseIf Kijunten = 1 And Radio基準ＣＵ.Visible = False Then
                    ElseIf Kijunten = 2 And Radio基準ＣＤ.Visible = False Then
                    ElseIf Kijunten = 5 And Radio基準ＲＵ.Visible = False Then
                    ElseIf Kijunten = 4 And Radio基準ＲＭ.Visible = False Then
                    ElseIf Kijunten = 6 And Radio基準ＲＤ.Visible = False Then
                    Else
                        GoTo LoopEND4
                    End If
                End If

                ' Same defaults as mode 1: 1 for equal x, 3 for equal y, and otherwise 5 or 6,
                ' unless the direction's pair (5 and 7, or 6 and 8) already holds the stored code.
                If WWxx1 = WWxx2 Then
                    Kijunten = 1
                    Radio基準ＣＵ.Checked = True
                ElseIf WWyy1 = WWyy2 Then
                    Kijunten = 3
                    Radio基準ＬＭ.Checked = True
                ElseIf WWyy1 < WWyy2 Then

                    If WWxx1 < WWxx2 Then
                        If Kijunten <> 5 And Kijunten <> 7 Then
                            Kijunten = 5
                            Radio基準ＲＵ.Checked = True
                        End If
                    Else
                        If Kijunten <> 6 And Kijunten <> 8 Then
                            Kijunten = 6
                            Radio基準ＲＤ.Checked = True
                        End If
                    End If
                ElseIf WWyy1 > WWyy2 Then

                    If WWxx1 < WWxx2 Then
                        If Kijunten <> 6 And Kijunten <> 8 Then
                            Kijunten = 6
                            Radio基準ＲＤ.Checked = True
                        End If
                    Else
                        If Kijunten <> 5 And Kijunten <> 7 Then
                            Kijunten = 5
                            Radio基準ＲＵ.Checked = True
                        End If

                    End If

                End If
                GoTo KijunEND4
LoopEND4:

                If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
                If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
                If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
                If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
                If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
                If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
                If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
                If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
                If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
KijunEND4:
                Button終了.Focus()
            End If
        ElseIf WorkSentakuSyile = 13 Then

            ' Mode 13 also caches KabetyoData column 6 in Work(4), so a change to that value
            ' alone, with the endpoints unchanged, reruns 壁長さ属性編集.
            If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Or Work(4) <> KabetyoData(WWorkLine, 6) Then

                Work(0) = WWxx1
                Work(1) = WWxx2
                Work(2) = WWyy1
                Work(3) = WWyy2
                Work(4) = KabetyoData(WWorkLine, 6)
                壁長さ属性編集()
            End If
        Else
            ' Any other case ends here, including mode 1 without a row or with SiyoYomikomiChk
            ' set, and mode 2 under another WorkStyle. While SiyoYomikomiChk is False, the
            ' geometry groups and Button設定 are disabled.
            If SiyoYomikomiChk = False Then
                Group基準点.Enabled = False
                Group壁倍率.Enabled = False
                Check仕様読込.Enabled = False
                Group大きさ.Enabled = False
                Group基準座標.Enabled = False
                Button設定.Enabled = False
            End If
        End If

        ' Cases that skip the circle: mode 0 under the grouped condition, mode 10 when
        ' SentakuKaku3Count is positive (SentakuTakakuYukaCount alone does not return), and modes
        ' 3, 8 and 11 always.
        If (WorkSentakuSyile = 0 And (SentakuKaku3Count > 0 Or SentakuTakakuYukaCount > 0 Or SentakuKaku4Count > 0 And KaitenChk = True)) Then
            Return
        ElseIf WorkSentakuSyile = 10 And SentakuKaku3Count > 0 Then
            Return
        ElseIf WorkSentakuSyile = 3 Then
            Return
        ElseIf WorkSentakuSyile = 8 Then
            Return
        ElseIf WorkSentakuSyile = 11 Then
            Return
        End If

        ' In every other case, unless WorkStyle is 35, a circle is drawn on every tick at the
        ' point typed in TextＸ座標基準 and TextＹ座標基準.
        If WorkStyle <> 35 Then

            Dim Array_P(2) As Integer
            ' RGB packs red into the low byte, the layout ColorTranslator.FromOle reads, so the
            ' pen is pure blue.
            p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
            ' The Graphics comes from CreateGraphics, so the circle is painted straight onto
            ' main_bord and lasts only until the control repaints. The shared gZO, wZO and hZO
            ' fields are overwritten each tick.
            gZO = maincad.main_bord.CreateGraphics

            wZO = maincad.main_bord.Width
            hZO = maincad.main_bord.Height
            ' Moves the origin to the centre of main_bord, shifted by GentenX and GentenY as
            ' fractions of its size. A width of 800 with GentenX 0.1 puts x = 0 at 400 + 80 = 480
            ' pixels. The negative y scale then makes y grow upward in drawing units.
            gZO.TranslateTransform(CSng(wZO / 2 + wZO * GentenX), CSng(hZO / 2 + hZO * GentenY))
            gZO.ScaleTransform(CSng(scaleFactor), CSng(-scaleFactor))

            ' The typed coordinates are read with Val and floored by Int, so 1234.5 gives 1234 and
            ' -12.5 gives -13. An empty box gives 0, which places the circle at the origin.
            Array_P(1) = Int(Val(TextＸ座標基準.Text))
            Array_P(2) = Int(Val(TextＹ座標基準.Text))

            ' This width is in drawing units, because the scale transform also applies to the pen.
            p.Width = 50

            ' The 100 by 100 box is offset by 50, so the circle is centred on the point with a
            ' radius of 50 drawing units. Nothing is drawn while KaitenChk is set, though the pen
            ' and Graphics are still disposed.
            If KaitenChk = False Then
                gZO.DrawEllipse(p, Array_P(1) - 50, Array_P(2) - 50, 100, 100)
            End If
            p.Dispose()
            gZO.Dispose()

        End If

    End Sub

End Class
