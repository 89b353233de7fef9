' Reacts when any of 31 radio buttons changes state, using the button's numeric Tag (30 to 60) to
' decide what the rest of the form shows. Each call first returns every one of those buttons to
' the standard look and hides the brace group, Label1, TextBox1 and the 壁仕様 group. The Select Case
' branch for the tag then gives the chosen button the popup style and rebuilds only the controls
' that tag needs. Tags 30–39 set KabeBairitu and KabeColor and fill the eight 壁仕様 options with
' enable states, tooltips and a preselection taken from CadData for row WWorkLine; tags 40–60 set
' KabeColor to 20 and restore a brace choice from SutiNyurokuData. Afterwards SutiNyurokuData(5)
' records the tag minus 30 and picks which list routine runs, so anything reading that slot or
' ListBox8 depends on this handler having run for the current choice.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tag is read late-bound from sender, so every handled button must carry a Tag that compares
    ''' as a number. Judging by which button each branch marks, tag 30 is 壁05 and tag 39 is 壁50 in
    ''' steps of one, tag 40 is 特殊壁, and tags 41 to 60 are 特殊A to 特殊T. CheckedChanged is raised for
    ''' the button losing its check as well as for the one gaining it, so one click can run this
    ''' handler twice, and the reset steps at the top run both times.
    ''' </summary>
    Private Sub RadioButton壁選択_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton壁05.CheckedChanged, RadioButton壁50.CheckedChanged, RadioButton壁45.CheckedChanged, RadioButton壁40.CheckedChanged, RadioButton壁35.CheckedChanged, RadioButton壁30.CheckedChanged, RadioButton壁25.CheckedChanged, RadioButton壁20.CheckedChanged, RadioButton壁15.CheckedChanged, RadioButton壁10.CheckedChanged, RadioButton特殊壁.CheckedChanged, RadioButton特殊T.CheckedChanged, RadioButton特殊S.CheckedChanged, RadioButton特殊R.CheckedChanged, RadioButton特殊Q.CheckedChanged, RadioButton特殊P.CheckedChanged, RadioButton特殊O.CheckedChanged, RadioButton特殊N.CheckedChanged, RadioButton特殊M.CheckedChanged, RadioButton特殊L.CheckedChanged, RadioButton特殊K.CheckedChanged, RadioButton特殊J.CheckedChanged, RadioButton特殊I.CheckedChanged, RadioButton特殊H.CheckedChanged, RadioButton特殊G.CheckedChanged, RadioButton特殊F.CheckedChanged, RadioButton特殊E.CheckedChanged, RadioButton特殊D.CheckedChanged, RadioButton特殊C.CheckedChanged, RadioButton特殊B.CheckedChanged, RadioButton特殊A.CheckedChanged
        ' Clearing the popup style on every handled button before any branch runs leaves only the
        ' button set again below marked. A button added to the Handles list also needs a line
        ' here, or its popup look would stay after another button is chosen.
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
        RadioButton特殊壁.FlatStyle = FlatStyle.Standard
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
        ' Hidden on every call and shown again only by Case 40. For tags 30–39 and 41–60 the brace
        ' group, Label1 and TextBox1 stay hidden, even though Case 41 To 60 still sets one of the
        ' brace radios.
        Group筋かい.Visible = False
        Label1.Visible = False
        TextBox1.Visible = False
        ' Emptied so that a value written for 特殊壁 does not carry over to another choice. Case 40
        ' refills it only when WorkSentakuSyile is 1 and WorkStyle is 35; otherwise it stays
        ' blank.
        TextBox1.Text = ""
        ' Every tag branch in Case 30 To 39 except tag 30 shows this group again, and only when
        ' maincad.Check枠組壁工法 is unchecked and TutiKABEBairituChk is False. For tag 30, and for
        ' tags 40–60, the group remains hidden.
        Group壁仕様.Visible = False
        ' A tag outside 30–60 matches no case, so nothing up to End Select runs for it. The code
        ' after End Select still uses that tag.
        Select Case sender.tag
            Case 30 To 39

                ' The division is floating-point, giving steps of 0.5. Tag 30 gives 0.5, tag 31
                ' gives 1, tag 35 gives 3 and tag 39 gives 5, which lines up with the digits in
                ' the button names (壁05 gives 0.5, 壁50 gives 5).
                KabeBairitu = (sender.tag - 29) / 2
                ' Colour codes come out from 10 to 19 for these tags: 0.5 × 2 + 9 = 10, 1 × 2 + 9
                ' = 11, 3 × 2 + 9 = 15, 5 × 2 + 9 = 19. This leaves 20 for the 特殊 buttons set
                ' further down.
                KabeColor = KabeBairitu * 2 + 9

                ' Any tag in 30–39 resets the brace choice to 無, so moving from a 特殊 button to a
                ' numeric one drops the brace that was restored there.
                Radio筋かい無.Checked = True


                'Myの壁が違えば    変更無し変更有しを選択できるようにする
                If CadData(WWorkLine, 9) <> KabeBairitu Then
                    '選択した線がもとより長い場合は変更禁止　短い場合は選択可能　無の場合でも可能
                    If CadData(WWorkLine, 10) = 30 Then
                        ' Both 変更 options stay selectable here, and whichever of 変更無 or 変更有 was
                        ' already checked is left as it was.
                        Radio筋かい変更無.Enabled = True
                        Radio筋かい変更有.Enabled = True
                    Else
                        ' When column 9 differs and column 10 holds anything other than 30, 変更無 is
                        ' forced on before both options are disabled. This order stops the user
                        ' from leaving 変更有 selected for this line.
                        Radio筋かい変更無.Checked = True
                        Radio筋かい変更無.Enabled = False
                        Radio筋かい変更有.Enabled = False
                    End If

                Else
                    ' Column 9 already equals the new KabeBairitu, so both options are re-enabled.
                    ' This undoes a lock left by an earlier selection in the same dialog, and the
                    ' current checked option is kept.
                    Radio筋かい変更無.Enabled = True
                    Radio筋かい変更有.Enabled = True
                End If


                ' Each tag branch first leaves when its own button is not checked, which filters
                ' out the event from the button losing its check. By that point the reset,
                ' KabeBairitu, KabeColor, the brace reset and the 変更 option states have already
                ' been applied using the cleared button's tag.
                If sender.tag = 30 Then
                    ' Exit Sub also skips the SutiNyurokuData(5) update and the list refresh after
                    ' End Select. For numeric tags, those run only for the button that ends up
                    ' checked.
                    If RadioButton壁05.Checked = False Then Exit Sub

                    ' Tag 30 only marks its button. It touches no 壁仕様 option, tooltip or group
                    ' visibility, so the group stays hidden and the options keep the enabled and
                    ' checked states an earlier tag left.
                    RadioButton壁05.FlatStyle = Windows.Forms.FlatStyle.Popup

                ElseIf sender.tag = 31 Then


                    If RadioButton壁10.Checked = False Then Exit Sub

                    RadioButton壁10.FlatStyle = Windows.Forms.FlatStyle.Popup
                    ' Tag 31 offers two 壁仕様 options. Tags 32 to 39 enable 4, 5, 5, 7, 8, 8, 5 and
                    ' 8 options, always the lowest-numbered ones, and disable the rest.
                    Radio壁仕様1.Enabled = True
                    Radio壁仕様2.Enabled = True
                    Radio壁仕様3.Enabled = False
                    Radio壁仕様4.Enabled = False
                    Radio壁仕様5.Enabled = False
                    Radio壁仕様6.Enabled = False
                    Radio壁仕様7.Enabled = False
                    Radio壁仕様8.Enabled = False
                    ' Tekkin9Chk and TutinuriKABEChk only choose between two tooltip strings for
                    ' the same option. In none of the branches do they change which options are
                    ' enabled or preselected.
                    If Tekkin9Chk Then
                        ToolTip1.SetToolTip(Radio壁仕様1, "片筋 9φ")
                    Else
                        ToolTip1.SetToolTip(Radio壁仕様1, "片筋 15*90")
                    End If
                    ToolTip1.SetToolTip(Radio壁仕様2, "合板")
                    ' VB And evaluates both operands. The group is shown and a stored preselection
                    ' is applied only when neither flag blocks it; otherwise option 1 is checked
                    ' while the group stays hidden.
                    If maincad.Check枠組壁工法.Checked = False And TutiKABEBairituChk = False Then
                        Group壁仕様.Visible = True
                        ' WorkStyle 35 overrides the stored data and starts at option 1. Only in
                        ' other cases is column 10 of the CadData row mapped to an option.
                        If WorkStyle = 35 Then


                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 1 Or CadData(WWorkLine, 10) = 2 Then
                            ' For tag 31, codes 1 and 2 map to option 1 and code 4 maps to option
                            ' 2. Any other code, such as 3 or 5, falls through to option 1.
                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 4 Then
                            Radio壁仕様2.Checked = True
                        Else
                            Radio壁仕様1.Checked = True

                        End If

                    Else
                        ' Option 1 is checked even though the group is hidden, so the 壁仕様 radios
                        ' read as option 1 whenever maincad.Check枠組壁工法 is checked or
                        ' TutiKABEBairituChk is True.
                        Radio壁仕様1.Checked = True

                    End If


                ElseIf sender.tag = 32 Then

                    If RadioButton壁15.Checked = False Then Exit Sub


                    RadioButton壁15.FlatStyle = Windows.Forms.FlatStyle.Popup
                    ' Tag 32 enables options 1–4. Its mapping below sends codes 1 and 2 to option
                    ' 1, 4 to option 2, 5 and 6 to option 3, and 8 to option 4; codes 3 and 7 fall
                    ' back to option 1.
                    Radio壁仕様1.Enabled = True
                    Radio壁仕様2.Enabled = True
                    Radio壁仕様3.Enabled = True
                    Radio壁仕様4.Enabled = True
                    Radio壁仕様5.Enabled = False
                    Radio壁仕様6.Enabled = False
                    Radio壁仕様7.Enabled = False
                    Radio壁仕様8.Enabled = False
                    ToolTip1.SetToolTip(Radio壁仕様1, "片筋 30*90")
                    ToolTip1.SetToolTip(Radio壁仕様2, "合板")
                    ' TutinuriKABEChk picks the second tooltip line of options 3 and 4, 土塗 0.5 or
                    ' 木摺, while Tekkin9Chk picks the first line of option 3.
                    If TutinuriKABEChk Then
                        If Tekkin9Chk Then
                            ToolTip1.SetToolTip(Radio壁仕様3, "片筋 9φ" & vbCr & "土塗 0.5")
                        Else
                            ToolTip1.SetToolTip(Radio壁仕様3, "片筋 15*90" & vbCr & "土塗 0.5")
                        End If
                        ToolTip1.SetToolTip(Radio壁仕様4, "合板" & vbCr & "土塗 0.5")

                    Else
                        If Tekkin9Chk Then
                            ToolTip1.SetToolTip(Radio壁仕様3, "片筋 9φ" & vbCr & "木摺")
                        Else
                            ToolTip1.SetToolTip(Radio壁仕様3, "片筋 15*90" & vbCr & "木摺")
                        End If
                        ToolTip1.SetToolTip(Radio壁仕様4, "合板" & vbCr & "木摺")
                    End If
                    If maincad.Check枠組壁工法.Checked = False And TutiKABEBairituChk = False Then
                        Group壁仕様.Visible = True
                        If WorkStyle = 35 Then


                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 1 Or CadData(WWorkLine, 10) = 2 Then
                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 4 Then
                            Radio壁仕様2.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 5 Or CadData(WWorkLine, 10) = 6 Then
                            Radio壁仕様3.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 8 Then
                            Radio壁仕様4.Checked = True

                        Else
                            Radio壁仕様1.Checked = True

                        End If

                    Else
                        Radio壁仕様1.Checked = True

                    End If


                ElseIf sender.tag = 33 Then

                    If RadioButton壁20.Checked = False Then Exit Sub

                    RadioButton壁20.FlatStyle = Windows.Forms.FlatStyle.Popup
                    ' Example for tag 33: with WorkStyle not 35 and column 10 holding 5, the chain
                    ' skips the 1/2, 3 and 4 tests, matches 5 or 6 and checks option 4. A code of
                    ' 7 matches nothing and gives option 1.
                    Radio壁仕様1.Enabled = True
                    Radio壁仕様2.Enabled = True
                    Radio壁仕様3.Enabled = True
                    Radio壁仕様4.Enabled = True
                    Radio壁仕様5.Enabled = True
                    Radio壁仕様6.Enabled = False
                    Radio壁仕様7.Enabled = False
                    Radio壁仕様8.Enabled = False
                    ToolTip1.SetToolTip(Radio壁仕様1, "片筋 45*90")
                    If Tekkin9Chk Then
                        ToolTip1.SetToolTip(Radio壁仕様2, "たすき 9φ")
                    Else
                        ToolTip1.SetToolTip(Radio壁仕様2, "たすき 15*90")
                    End If
                    ToolTip1.SetToolTip(Radio壁仕様3, "合板")

                    If TutinuriKABEChk Then
                        ToolTip1.SetToolTip(Radio壁仕様4, "片筋 30*90" & vbCr & "土塗 0.5")
                        ToolTip1.SetToolTip(Radio壁仕様5, "合板" & vbCr & "土塗 0.5")

                    Else
                        ToolTip1.SetToolTip(Radio壁仕様4, "片筋 30*90" & vbCr & "木摺")
                        ToolTip1.SetToolTip(Radio壁仕様5, "合板" & vbCr & "木摺")

                    End If

                    ' Options 4 and 5 take their tooltip text from TutinuriKABEChk just above, but
                    ' their preselection below depends only on column 10.
                    If maincad.Check枠組壁工法.Checked = False And TutiKABEBairituChk = False Then
                        Group壁仕様.Visible = True
                        If WorkStyle = 35 Then


                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 1 Or CadData(WWorkLine, 10) = 2 Then
                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 3 Then
                            Radio壁仕様2.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 4 Then
                            Radio壁仕様3.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 5 Or CadData(WWorkLine, 10) = 6 Then
                            Radio壁仕様4.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 8 Then
                            Radio壁仕様5.Checked = True

                        Else
                            Radio壁仕様1.Checked = True

                        End If

                    Else
                        Radio壁仕様1.Checked = True

                    End If


                ElseIf sender.tag = 34 Then

                    If RadioButton壁25.Checked = False Then Exit Sub

                    RadioButton壁25.FlatStyle = Windows.Forms.FlatStyle.Popup
                    ' Tag 34's mapping differs from the tags on either side. Code 4 goes to option
                    ' 1, 5 and 6 to option 2, 7 to option 3, 8 to option 4, and 9 and 10 to option
                    ' 5, while codes 1 to 3 now reach option 1 only through the final Else.
                    Radio壁仕様1.Enabled = True
                    Radio壁仕様2.Enabled = True
                    Radio壁仕様3.Enabled = True
                    Radio壁仕様4.Enabled = True
                    Radio壁仕様5.Enabled = True
                    Radio壁仕様6.Enabled = False
                    Radio壁仕様7.Enabled = False
                    Radio壁仕様8.Enabled = False
                    ToolTip1.SetToolTip(Radio壁仕様1, "合板")

                    If TutinuriKABEChk Then
                        ToolTip1.SetToolTip(Radio壁仕様2, "片筋 45*90" & vbCr & "土塗 0.5")
                        If Tekkin9Chk Then
                            ToolTip1.SetToolTip(Radio壁仕様3, "たすき 9φ" & vbCr & "土塗 0.5")
                        Else
                            ToolTip1.SetToolTip(Radio壁仕様3, "たすき 15*90" & vbCr & "土塗 0.5")
                        End If
                        ToolTip1.SetToolTip(Radio壁仕様4, "合板" & vbCr & "土塗 0.5")
                    Else
                        ToolTip1.SetToolTip(Radio壁仕様2, "片筋 45*90" & vbCr & "木摺")
                        If Tekkin9Chk Then
                            ToolTip1.SetToolTip(Radio壁仕様3, "たすき 9φ" & vbCr & "木摺")
                        Else
                            ToolTip1.SetToolTip(Radio壁仕様3, "たすき 15*90" & vbCr & "木摺")
                        End If
                        ToolTip1.SetToolTip(Radio壁仕様4, "合板" & vbCr & "木摺")

                    End If
                    ' Option 5's tooltip is set outside the TutinuriKABEChk test, so it reads the
                    ' same in both modes.
                    ToolTip1.SetToolTip(Radio壁仕様5, "片筋 30*90" & vbCr & "合板")
                    If maincad.Check枠組壁工法.Checked = False And TutiKABEBairituChk = False Then
                        Group壁仕様.Visible = True
                        If WorkStyle = 35 Then


                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 4 Then
                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 5 Or CadData(WWorkLine, 10) = 6 Then
                            Radio壁仕様2.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 7 Then
                            Radio壁仕様3.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 8 Then
                            Radio壁仕様4.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 9 Or CadData(WWorkLine, 10) = 10 Then
                            Radio壁仕様5.Checked = True

                        Else
                            Radio壁仕様1.Checked = True

                        End If

                    Else
                        Radio壁仕様1.Checked = True

                    End If


                ElseIf sender.tag = 35 Then


                    If RadioButton壁30.Checked = False Then Exit Sub
                    RadioButton壁30.FlatStyle = Windows.Forms.FlatStyle.Popup
                    ' Tag 35 enables seven options. Codes 12–13 and 14–15 map to options 6 and 7,
                    ' and codes 5, 6, 7 and 11 have no branch, so they fall back to option 1.
                    Radio壁仕様1.Enabled = True
                    Radio壁仕様2.Enabled = True
                    Radio壁仕様3.Enabled = True
                    Radio壁仕様4.Enabled = True
                    Radio壁仕様5.Enabled = True
                    Radio壁仕様6.Enabled = True
                    Radio壁仕様7.Enabled = True
                    Radio壁仕様8.Enabled = False
                    ToolTip1.SetToolTip(Radio壁仕様1, "片筋 90*90")
                    ToolTip1.SetToolTip(Radio壁仕様2, "たすき 30*90")
                    ToolTip1.SetToolTip(Radio壁仕様3, "合板")
                    If TutinuriKABEChk Then
                        ToolTip1.SetToolTip(Radio壁仕様4, "合板" & vbCr & "土塗 0.5")
                        ToolTip1.SetToolTip(Radio壁仕様5, "片筋 45*90" & vbCr & "合板")
                        ToolTip1.SetToolTip(Radio壁仕様6, "片筋 30*90" & vbCr & "合板" & vbCr & "土塗 0.5")
                    Else
                        ToolTip1.SetToolTip(Radio壁仕様4, "合板" & vbCr & "木摺")
                        ToolTip1.SetToolTip(Radio壁仕様5, "片筋 45*90" & vbCr & "合板")
                        ToolTip1.SetToolTip(Radio壁仕様6, "片筋 30*90" & vbCr & "合板" & vbCr & "木摺")

                    End If
                    ToolTip1.SetToolTip(Radio壁仕様7, "片筋 30*90" & vbCr & "合板")
                    If maincad.Check枠組壁工法.Checked = False And TutiKABEBairituChk = False Then
                        Group壁仕様.Visible = True
                        If WorkStyle = 35 Then


                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 1 Or CadData(WWorkLine, 10) = 2 Then
                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 3 Then
                            Radio壁仕様2.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 4 Then
                            Radio壁仕様3.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 8 Then
                            Radio壁仕様4.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 9 Or CadData(WWorkLine, 10) = 10 Then
                            Radio壁仕様5.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 12 Or CadData(WWorkLine, 10) = 13 Then
                            Radio壁仕様6.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 14 Or CadData(WWorkLine, 10) = 15 Then
                            Radio壁仕様7.Checked = True

                        Else
                            Radio壁仕様1.Checked = True

                        End If

                    Else
                        Radio壁仕様1.Checked = True

                    End If


                ElseIf sender.tag = 36 Then


                    If RadioButton壁35.Checked = False Then Exit Sub
                    RadioButton壁35.FlatStyle = Windows.Forms.FlatStyle.Popup
                    ' Seven of tag 36's tooltips depend on TutinuriKABEChk. In its mapping, code 4
                    ' is tested last and goes to option 8, and codes 1 to 3 and 11 fall back to
                    ' option 1.
                    Radio壁仕様1.Enabled = True
                    Radio壁仕様2.Enabled = True
                    Radio壁仕様3.Enabled = True
                    Radio壁仕様4.Enabled = True
                    Radio壁仕様5.Enabled = True
                    Radio壁仕様6.Enabled = True
                    Radio壁仕様7.Enabled = True
                    Radio壁仕様8.Enabled = True
                    If TutinuriKABEChk Then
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

                    ' Option 8's tooltip is set after the If, so it is the same in both modes.
                    ToolTip1.SetToolTip(Radio壁仕様8, "合板")
                    If maincad.Check枠組壁工法.Checked = False And TutiKABEBairituChk = False Then
                        Group壁仕様.Visible = True
                        If WorkStyle = 35 Then


                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 5 Or CadData(WWorkLine, 10) = 6 Then
                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 7 Then
                            Radio壁仕様2.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 8 Then
                            Radio壁仕様3.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 9 Or CadData(WWorkLine, 10) = 10 Then
                            Radio壁仕様4.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 12 Or CadData(WWorkLine, 10) = 13 Then
                            Radio壁仕様5.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 14 Or CadData(WWorkLine, 10) = 15 Then
                            Radio壁仕様6.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 16 Or CadData(WWorkLine, 10) = 17 Then
                            Radio壁仕様7.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 4 Then
                            Radio壁仕様8.Checked = True

                        Else
                            Radio壁仕様1.Checked = True

                        End If

                    Else
                        Radio壁仕様1.Checked = True

                    End If


                ElseIf sender.tag = 37 Then


                    If RadioButton壁40.Checked = False Then Exit Sub
                    RadioButton壁40.FlatStyle = Windows.Forms.FlatStyle.Popup
                    ' Tag 37 enables options 1 to 8. Codes 3, 4, 8 and 11 map to options 1, 2, 3
                    ' and 5, and the pairs 9–10, 12–13, 14–15 and 16–17 map to options 4, 6, 7 and
                    ' 8.
                    Radio壁仕様1.Enabled = True
                    Radio壁仕様2.Enabled = True
                    Radio壁仕様3.Enabled = True
                    Radio壁仕様4.Enabled = True
                    Radio壁仕様5.Enabled = True
                    Radio壁仕様6.Enabled = True
                    Radio壁仕様7.Enabled = True
                    Radio壁仕様8.Enabled = True
                    ToolTip1.SetToolTip(Radio壁仕様1, "たすき 45*90")
                    ToolTip1.SetToolTip(Radio壁仕様2, "合板")

                    If TutinuriKABEChk Then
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

                    If maincad.Check枠組壁工法.Checked = False And TutiKABEBairituChk = False Then

                        Group壁仕様.Visible = True
                        If WorkStyle = 35 Then


                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 3 Then
                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 4 Then
                            Radio壁仕様2.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 8 Then
                            Radio壁仕様3.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 9 Or CadData(WWorkLine, 10) = 10 Then
                            Radio壁仕様4.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 11 Then
                            Radio壁仕様5.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 12 Or CadData(WWorkLine, 10) = 13 Then
                            Radio壁仕様6.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 14 Or CadData(WWorkLine, 10) = 15 Then
                            Radio壁仕様7.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 16 Or CadData(WWorkLine, 10) = 17 Then
                            Radio壁仕様8.Checked = True
                        Else
                            Radio壁仕様1.Checked = True

                        End If



                    Else
                        Radio壁仕様1.Checked = True

                    End If


                ElseIf sender.tag = 38 Then


                    If RadioButton壁45.Checked = False Then Exit Sub
                    RadioButton壁45.FlatStyle = Windows.Forms.FlatStyle.Popup
                    ' Tag 38 drops back to five options. Code 7 goes to option 1, 8 to 2, 9–10 to
                    ' 3, 11 to 4 and 12–13 to 5; anything else, including the codes above 13 that
                    ' tag 37 accepts, goes to option 1.
                    Radio壁仕様1.Enabled = True
                    Radio壁仕様2.Enabled = True
                    Radio壁仕様3.Enabled = True
                    Radio壁仕様4.Enabled = True
                    Radio壁仕様5.Enabled = True
                    Radio壁仕様6.Enabled = False
                    Radio壁仕様7.Enabled = False
                    Radio壁仕様8.Enabled = False
                    If TutinuriKABEChk Then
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
                    If maincad.Check枠組壁工法.Checked = False And TutiKABEBairituChk = False Then
                        Group壁仕様.Visible = True
                        If WorkStyle = 35 Then


                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 7 Then
                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 8 Then
                            Radio壁仕様2.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 9 Or CadData(WWorkLine, 10) = 10 Then
                            Radio壁仕様3.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 11 Then
                            Radio壁仕様4.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 12 Or CadData(WWorkLine, 10) = 13 Then
                            Radio壁仕様5.Checked = True

                        Else
                            Radio壁仕様1.Checked = True

                        End If

                    Else
                        Radio壁仕様1.Checked = True

                    End If


                ElseIf sender.tag = 39 Then

                    If RadioButton壁50.Checked = False Then Exit Sub

                    RadioButton壁50.FlatStyle = Windows.Forms.FlatStyle.Popup
                    ' Tag 39 maps code 18 to option 8, a code that no other branch tests. Codes 16
                    ' and 17, which tags 36 and 37 accept, fall back to option 1 here.
                    Radio壁仕様1.Enabled = True
                    Radio壁仕様2.Enabled = True
                    Radio壁仕様3.Enabled = True
                    Radio壁仕様4.Enabled = True
                    Radio壁仕様5.Enabled = True
                    Radio壁仕様6.Enabled = True
                    Radio壁仕様7.Enabled = True
                    Radio壁仕様8.Enabled = True
                    ToolTip1.SetToolTip(Radio壁仕様1, "たすき 90*90")
                    ToolTip1.SetToolTip(Radio壁仕様2, "合板×2")
                    If TutinuriKABEChk Then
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

                    ' Tooltips for options 7 and 8 are set after the TutinuriKABEChk If, so they
                    ' do not change with that flag.
                    ToolTip1.SetToolTip(Radio壁仕様7, "片筋 45*90" & vbCr & "合板")
                    ToolTip1.SetToolTip(Radio壁仕様8, "たすき 45*90" & vbCr & "合板")
                    If maincad.Check枠組壁工法.Checked = False And TutiKABEBairituChk = False Then
                        Group壁仕様.Visible = True
                        If WorkStyle = 35 Then


                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 3 Then
                            Radio壁仕様1.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 4 Then
                            Radio壁仕様2.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 8 Then
                            Radio壁仕様3.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 9 Or CadData(WWorkLine, 10) = 10 Then
                            Radio壁仕様4.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 11 Then
                            Radio壁仕様5.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 12 Or CadData(WWorkLine, 10) = 13 Then
                            Radio壁仕様6.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 14 Or CadData(WWorkLine, 10) = 15 Then
                            Radio壁仕様7.Checked = True
                        ElseIf CadData(WWorkLine, 10) = 18 Then
                            Radio壁仕様8.Checked = True

                        Else
                            Radio壁仕様1.Checked = True

                        End If

                    Else
                        Radio壁仕様1.Checked = True

                    End If

                End If

            Case 40

                ' Only 特殊壁 brings back the brace group, Label1 and TextBox1 that the reset hid. No
                ' 壁仕様 option is touched, so the 壁仕様 group stays hidden.
                Group筋かい.Visible = True
                Label1.Visible = True
                TextBox1.Visible = True

                KabeColor = 20 '20が特殊壁　枠記号もブルー

                ' The brace state is restored from SutiNyurokuData only when WorkSentakuSyile is 1
                ' and WorkStyle is 35. In every other case the brace radios keep the state they
                ' had before this call, and TextBox1 stays empty from the reset.
                If WorkSentakuSyile = 1 And WorkStyle = 35 Then

                    ' SutiNyurokuData(15) selects one brace radio: 0 gives 無, 1 gives 30, 2 gives
                    ' 302, 3 gives 45, 4 gives 452, 5 gives 90 and 6 gives 902. These are separate
                    ' Ifs rather than an ElseIf chain, but at most one can match, and a value
                    ' outside 0–6 changes nothing.
                    If SutiNyurokuData(15) = 0 Then
                        Radio筋かい無.Checked = True
                    End If
                    If SutiNyurokuData(15) = 1 Then
                        Radio筋かい30.Checked = True
                    End If
                    If SutiNyurokuData(15) = 2 Then
                        Radio筋かい302.Checked = True
                    End If
                    If SutiNyurokuData(15) = 3 Then
                        Radio筋かい45.Checked = True
                    End If
                    If SutiNyurokuData(15) = 4 Then
                        Radio筋かい452.Checked = True
                    End If

                    If SutiNyurokuData(15) = 5 Then
                        Radio筋かい90.Checked = True
                    End If

                    If SutiNyurokuData(15) = 6 Then
                        Radio筋かい902.Checked = True
                    End If

                    ' The "0.00" format always shows two decimals for a numeric value, so 1.5
                    ' becomes "1.50" and 2 becomes "2.00".
                    TextBox1.Text = Format(SutiNyurokuData(14), "0.00")
                Else


                End If

                ' Set after the If, so 特殊壁 is marked however the brace state was reached. Cases 40
                ' and 41 To 60 have no Checked test, so they run for both events of a change.
                RadioButton特殊壁.FlatStyle = Windows.Forms.FlatStyle.Popup

            Case 41 To 60

                ' TokuKabeNo runs from 0 to 19: tag 41 (特殊A) gives 0, tag 50 (特殊J) gives 9 and tag
                ' 60 (特殊T) gives 19.
                TokuKabeNo = sender.tag - 41
                KabeColor = 20 '20が特殊壁　枠記号もブルー
                ' This is the same brace restore as in Case 40, but Group筋かい stays hidden here and
                ' TextBox1 is not filled from SutiNyurokuData(14).
                If WorkSentakuSyile = 1 And WorkStyle = 35 Then

                    If SutiNyurokuData(15) = 0 Then
                        Radio筋かい無.Checked = True
                    End If
                    If SutiNyurokuData(15) = 1 Then
                        Radio筋かい30.Checked = True
                    End If
                    If SutiNyurokuData(15) = 2 Then
                        Radio筋かい302.Checked = True
                    End If
                    If SutiNyurokuData(15) = 3 Then
                        Radio筋かい45.Checked = True
                    End If
                    If SutiNyurokuData(15) = 4 Then
                        Radio筋かい452.Checked = True
                    End If

                    If SutiNyurokuData(15) = 5 Then
                        Radio筋かい90.Checked = True
                    End If

                    If SutiNyurokuData(15) = 6 Then
                        Radio筋かい902.Checked = True
                    End If

                Else


                End If


                ' Each If tests a different tag, so one 特殊 button gets the popup style, following
                ' the letters in tag order from A for 41 to T for 60.
                If sender.tag = 41 Then
                    RadioButton特殊A.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 42 Then
                    RadioButton特殊B.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 43 Then
                    RadioButton特殊C.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 44 Then
                    RadioButton特殊D.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 45 Then
                    RadioButton特殊E.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 46 Then
                    RadioButton特殊F.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 47 Then
                    RadioButton特殊G.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 48 Then
                    RadioButton特殊H.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 49 Then
                    RadioButton特殊I.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 50 Then
                    RadioButton特殊J.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 51 Then
                    RadioButton特殊K.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 52 Then
                    RadioButton特殊L.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 53 Then
                    RadioButton特殊M.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 54 Then
                    RadioButton特殊N.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 55 Then
                    RadioButton特殊O.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 56 Then
                    RadioButton特殊P.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 57 Then
                    RadioButton特殊Q.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 58 Then
                    RadioButton特殊R.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 59 Then
                    RadioButton特殊S.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If
                If sender.tag = 60 Then
                    RadioButton特殊T.FlatStyle = Windows.Forms.FlatStyle.Popup

                End If

        End Select

        ' Slot 5 stores tag − 30: 0–9 for 壁05–壁50, 10 for 特殊壁 and 11–30 for 特殊A–特殊T. For example,
        ' 壁20 (tag 33) stores 3 and 特殊C (tag 43) stores 13.
        SutiNyurokuData(5) = sender.tag - 30
        ' Values below 10 are the numeric buttons. リスト８表示 runs only when TutiKABEBairituChk is
        ' False, the same flag that keeps the 壁仕様 group hidden; otherwise ListBox8 is emptied and
        ' hidden.
        If SutiNyurokuData(5) < 10 Then
            If TutiKABEBairituChk = False Then

                リスト８表示()

            Else
                ' The items are cleared as well as hidden, so no rows from an earlier choice
                ' remain in ListBox8.
                ListBox8.Items.Clear()
                ListBox8.Visible = False
            End If

        ElseIf SutiNyurokuData(5) = 10 Then
            ' 特殊壁 (value 10) gets no list. Values of 11 and above, the lettered 特殊 buttons, go to
            ' リスト８１表示 instead.
            ListBox8.Items.Clear()
            ListBox8.Visible = False

        Else
            リスト８１表示()

        End If

    End Sub

End Class
