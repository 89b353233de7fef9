' Fills ListBox8 with a description of the chosen wall. The first line gives the 壁倍率 value, and
' indented lines after it name the brace, board and plaster parts. リスト８表示 works these lines out
' from the checked RadioButton壁 multiplier, the checked Radio壁仕様 spec and the flags
' TutinuriKABEChk and Tekkin9Chk. リスト８１表示 reads them from the KabeYoso row picked by
' SutiNyurokuData(5). Both clear the list before adding, so whichever ran last decides its
' content, and both end by enabling Group筋かい方向 only when some line starts with the indented 片筋かい
' prefix.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the list from control state alone and writes nothing back. The outer ElseIf chain
    ''' picks the multiplier and the inner chain picks the spec, and the first checked button in
    ''' each order wins. A Radio壁仕様 number means a different construction under each multiplier: for
    ''' example, 仕様2 is 合板 at 1.00 but a たすき掛 brace at 2.00.
    ''' </summary>
    Private Sub リスト８表示()

        '壁種類の表示

        Dim Fi8 As Integer

        Fi8 = -1

        ' Clearing first makes a repeat call replace the list rather than append to it. If no
        ' multiplier button is checked, the list stays empty and the group at the end is disabled.
        ListBox8.Items.Clear()
        ListBox8.Visible = True

        ' At 0.50 no spec button is consulted, and TutinuriKABEChk alone picks the second line.
        If RadioButton壁05.Checked = True Then
            ListBox8.Items.Add("壁倍率： 0.50")

            ' Throughout this method TutinuriKABEChk chooses the plaster line, 土塗 0.5 when true
            ' and 木摺 otherwise, and that line always comes after any brace or board lines.
            If TutinuriKABEChk = True Then
                ListBox8.Items.Add("　　　　 土塗 0.5")

            Else
                '=== 16年2月16日===
                ListBox8.Items.Add("　　　　 木摺")
                '=== 16年2月16日===
            End If

        ElseIf RadioButton壁10.Checked = True Then
            ListBox8.Items.Add("壁倍率： 1.00")
            ' If no spec button tested in a branch is checked, only the header line appears, and
            ' the group is then disabled because no brace line was added.
            If Radio壁仕様1.Checked = True Then
                ' Tekkin9Chk swaps the brace size between 9φ and 15*90, and it is consulted only
                ' for the thinnest single and cross braces.
                If Tekkin9Chk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 9φ")
                Else
                    ListBox8.Items.Add("　　　　 片筋かい 15*90")
                End If
            ElseIf Radio壁仕様2.Checked = True Then
                ListBox8.Items.Add("　　　　 合板")
            End If

        ElseIf RadioButton壁15.Checked = True Then
            ListBox8.Items.Add("壁倍率： 1.50")

            If Radio壁仕様1.Checked = True Then
                ListBox8.Items.Add("　　　　 片筋かい 30*90")
            ElseIf Radio壁仕様2.Checked = True Then
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様3.Checked = True Then

                ' 仕様3 combines a thin single brace with a plaster line, so both flags apply:
                ' Tekkin9Chk true and TutinuriKABEChk false gives 片筋かい 9φ followed by 木摺.
                If TutinuriKABEChk = True Then
                    If Tekkin9Chk = True Then
                        ListBox8.Items.Add("　　　　 片筋かい 9φ")
                    Else
                        ListBox8.Items.Add("　　　　 片筋かい 15*90")
                    End If
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    If Tekkin9Chk = True Then
                        ListBox8.Items.Add("　　　　 片筋かい 9φ")
                    Else
                        ListBox8.Items.Add("　　　　 片筋かい 15*90")
                    End If
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様4.Checked = True Then
                ' Board-plus-plaster specs add the 合板 line first; only the second line depends on
                ' TutinuriKABEChk.
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            End If

        ElseIf RadioButton壁20.Checked = True Then
            ListBox8.Items.Add("壁倍率： 2.00")

            If Radio壁仕様1.Checked = True Then
                ListBox8.Items.Add("　　　　 片筋かい 45*90")

            ElseIf Radio壁仕様2.Checked = True Then
                ' たすき掛 lines do not begin with the 片筋かい prefix, so choosing this spec leaves
                ' Group筋かい方向 disabled.
                If Tekkin9Chk = True Then
                    ListBox8.Items.Add("　　　　 たすき掛 9φ")
                Else
                    ListBox8.Items.Add("　　　　 たすき掛 15*90")
                End If
            ElseIf Radio壁仕様3.Checked = True Then
                ListBox8.Items.Add("　　　　 合板")

            ElseIf Radio壁仕様4.Checked = True Then
                ' Here the flag changes only the last line; the 片筋かい 30*90 line is added either
                ' way, so the direction group is enabled in both cases.
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様5.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If

            End If
        ElseIf RadioButton壁25.Checked = True Then
            ListBox8.Items.Add("壁倍率： 2.50")

            If Radio壁仕様1.Checked = True Then
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様2.Checked = True Then

                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様3.Checked = True Then
                If TutinuriKABEChk = True Then
                    If Tekkin9Chk = True Then
                        ListBox8.Items.Add("　　　　 たすき掛 9φ")
                    Else
                        ListBox8.Items.Add("　　　　 たすき掛 15*90")
                    End If
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    If Tekkin9Chk = True Then
                        ListBox8.Items.Add("　　　　 たすき掛 9φ")
                    Else
                        ListBox8.Items.Add("　　　　 たすき掛 15*90")
                    End If

                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様4.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様5.Checked = True Then
                ' Specs without a plaster line ignore TutinuriKABEChk entirely, whatever its
                ' value.
                ListBox8.Items.Add("　　　　 片筋かい 30*90")
                ListBox8.Items.Add("　　　　 合板")
            End If
        ElseIf RadioButton壁30.Checked = True Then
            ' From 3.00 upward a branch tests up to seven or eight spec buttons. A checked spec
            ' that its branch does not test adds nothing after the header.
            ListBox8.Items.Add("壁倍率： 3.00")

            If Radio壁仕様1.Checked = True Then
                ListBox8.Items.Add("　　　　 片筋かい 90*90")
            ElseIf Radio壁仕様2.Checked = True Then
                ListBox8.Items.Add("　　　　 たすき掛 30*90")
            ElseIf Radio壁仕様3.Checked = True Then
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様4.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様5.Checked = True Then
                ListBox8.Items.Add("　　　　 片筋かい 45*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様6.Checked = True Then
                ' Three-part combinations list the brace, then the board, then the plaster, so the
                ' list can reach four lines counting the header.
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様7.Checked = True Then
                ' 仕様7 here gives the same two lines as 仕様6 with the flag false, except that no
                ' plaster line is added.
                ListBox8.Items.Add("　　　　 片筋かい 30*90")
                ListBox8.Items.Add("　　　　 合板")
            End If
        ElseIf RadioButton壁35.Checked = True Then
            ListBox8.Items.Add("壁倍率： 3.50")

            If Radio壁仕様1.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 90*90")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 片筋かい 90*90")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様2.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 たすき掛 30*90")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 たすき掛 30*90")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様3.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様4.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様5.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様6.Checked = True Then
                ListBox8.Items.Add("　　　　 片筋かい 30*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様7.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様8.Checked = True Then
                ' At 3.50, 仕様8 is a board alone, with no plaster line even though the neighbouring
                ' specs add one.
                ListBox8.Items.Add("　　　　 合板")
            End If

        ElseIf RadioButton壁40.Checked = True Then
            ' At 4.00, 仕様1 is a cross brace only, so that choice disables the direction group.
            ListBox8.Items.Add("壁倍率： 4.00")

            If Radio壁仕様1.Checked = True Then
                ListBox8.Items.Add("　　　　 たすき掛 45*90")
            ElseIf Radio壁仕様2.Checked = True Then
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様3.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様4.Checked = True Then
                ListBox8.Items.Add("　　　　 片筋かい 30*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様5.Checked = True Then
                ListBox8.Items.Add("　　　　 たすき掛 30*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様6.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様7.Checked = True Then
                ListBox8.Items.Add("　　　　 片筋かい 45*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様8.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            End If

        ElseIf RadioButton壁45.Checked = True Then
            ' 4.50 tests only 仕様1 to 仕様5, so a checked 仕様6 or higher leaves just the header.
            ListBox8.Items.Add("壁倍率： 4.50")

            If Radio壁仕様1.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 たすき掛 45*90")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 たすき掛 45*90")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様2.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様3.Checked = True Then
                ListBox8.Items.Add("　　　　 片筋かい 45*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様4.Checked = True Then
                ListBox8.Items.Add("　　　　 たすき掛 30*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様5.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            End If
        ElseIf RadioButton壁50.Checked = True Then
            ListBox8.Items.Add("壁倍率： 5.00")

            If Radio壁仕様1.Checked = True Then
                ListBox8.Items.Add("　　　　 たすき掛 90*90")
            ElseIf Radio壁仕様2.Checked = True Then
                ' 合板×2 is a single list line, the only doubled-board entry this method adds.
                ListBox8.Items.Add("　　　　 合板×2")
            ElseIf Radio壁仕様3.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様4.Checked = True Then
                ListBox8.Items.Add("　　　　 片筋かい 90*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様5.Checked = True Then
                ListBox8.Items.Add("　　　　 たすき掛 30*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様6.Checked = True Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    '=== 16年2月16日===
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                    '=== 16年2月16日===
                End If
            ElseIf Radio壁仕様7.Checked = True Then
                ListBox8.Items.Add("　　　　 片筋かい 45*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様8.Checked = True Then
                ListBox8.Items.Add("　　　　 たすき掛 45*90")
                ListBox8.Items.Add("　　　　 合板")
            End If

        End If

        ' FindString matches from the start of each item and returns the first matching index or
        ' -1, so the full-width indentation must match exactly. Only single-brace lines enable the
        ' direction group; cross braces and boards do not. For example, 1.50 with 仕様1 puts 片筋かい
        ' 30*90 at index 1, so Fi8 is 1 and the group is enabled.
        Fi8 = ListBox8.FindString("　　　　 片筋かい")
        If Fi8 = -1 Then
            Group筋かい方向.Enabled = False
        Else
            Group筋かい方向.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Shows a wall defined by a data row rather than by the radio buttons. The row index is
    ''' SutiNyurokuData(5) read with Val, minus 11, so a stored "14" selects row 3. Columns 0 to 2
    ''' supply up to three description lines and column 6 the displayed multiplier. Columns 8, 9 and
    ''' 13 can supply a separate value shown after Ｎ値用.
    ''' </summary>
    Private Sub リスト８１表示()
        '壁種類の表示

        Dim Ba As Integer
        Dim Yosonum As Integer
        Dim Nkabebairitu As Single
        Dim Nkabebairitu2 As Single

        Ba = -1


        ListBox8.Items.Clear()
        ListBox8.Visible = True

        ' Val returns 0 for text that does not start with a number, so such an entry selects row
        ' -11. The computed row must be a valid first index of KabeYoso.
        Yosonum = Val(SutiNyurokuData(5)) - 11
        Nkabebairitu = Val(KabeYoso(Yosonum, 6)) ' Ncalクラス壁倍率
        ' A row whose column 6 is zero or non-numeric shows nothing: the list stays empty and the
        ' group is disabled.
        If Val(KabeYoso(Yosonum, 6)) > 0 Then

            ' This branch needs TokusyuKabeNkeisanChk set, column 8 above 5 and column 9 equal to
            ' 0. For example, columns 6, 8 and 9 holding 3, 7 and 0 show 壁倍率 3.00 and Ｎ値用 7.00.
            ' Otherwise, when column 9 is 1 and column 13 exceeds column 6, column 13 is used
            ' instead, so 2 and 2.5 give Ｎ値用 2.50.
            If TokusyuKabeNkeisanChk = True And Val(KabeYoso(Yosonum, 8)) > 5 And Val(KabeYoso(Yosonum, 9)) = 0 Then
                Nkabebairitu2 = Val(KabeYoso(Yosonum, 8)) 'Nn壁倍率用
            ElseIf Val(KabeYoso(Yosonum, 9)) = 1 And Val(KabeYoso(Yosonum, 6)) < Val(KabeYoso(Yosonum, 13)) Then
                Nkabebairitu2 = Val(KabeYoso(Yosonum, 13)) ' kabeclタイプ3-1kank
            End If

            ' Nkabebairitu2 starts at 0 on each call, so when neither condition above held, Ｎ値用
            ' repeats the 壁倍率 value.
            If Nkabebairitu2 = 0 Then
                ListBox8.Items.Add("壁倍率： " & Format(Nkabebairitu, "0.00") & "　　Ｎ値用： " & Format(Nkabebairitu, "0.00"))
            Else
                ListBox8.Items.Add("壁倍率： " & Format(Nkabebairitu, "0.00") & "　　Ｎ値用： " & Format(Nkabebairitu2, "0.00"))
            End If

            ' Empty cells are skipped, so the list holds only the parts present. Each line gets
            ' the same indentation as in リスト８表示, so the 片筋かい prefix test below behaves
            ' identically.
            If KabeYoso(Yosonum, 0) <> "" Then ListBox8.Items.Add("　　　　 " & KabeYoso(Yosonum, 0))
            If KabeYoso(Yosonum, 1) <> "" Then ListBox8.Items.Add("　　　　 " & KabeYoso(Yosonum, 1))
            If KabeYoso(Yosonum, 2) <> "" Then ListBox8.Items.Add("　　　　 " & KabeYoso(Yosonum, 2))

        End If

        ' The group is enabled only when a KabeYoso description cell begins with 片筋かい. Ba is -1
        ' when none does, including when nothing beyond the header, or nothing at all, was listed.
        Ba = ListBox8.FindString("　　　　 片筋かい")
        If Ba = -1 Then
            Group筋かい方向.Enabled = False
        Else
            Group筋かい方向.Enabled = True
        End If


    End Sub

End Class
