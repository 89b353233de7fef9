' Handles a group of eight wall-specification radio buttons on the form: every time any of them
' changes state, it repaints all eight, highlights the checked one, and stores that button's
' number (1 to 8) in one of nine SelectKabeSiyo fields chosen by the shared WorkStyle value (9 to
' 17). It does not look at sender; it reads the Checked state of all eight buttons, so the same
' end state always gives the same result, even if the handler runs more than once for one click
' (once for the button turning off and once for the one turning on). After storing the choice, it
' either refreshes ListBox8 through リスト８表示 or clears and hides that list, depending on two
' form-level flags.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '以下、壁工事用ラジオボタン(追加画面2用)
    Private Sub Radio壁仕様_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio壁仕様1.CheckedChanged, Radio壁仕様2.CheckedChanged, Radio壁仕様3.CheckedChanged, Radio壁仕様4.CheckedChanged, Radio壁仕様5.CheckedChanged, Radio壁仕様6.CheckedChanged, Radio壁仕様7.CheckedChanged, Radio壁仕様8.CheckedChanged
        ' All eight backgrounds go back to the normal control color first, so the highlight moves
        ' cleanly: without this, a button that was checked earlier would stay coloured after
        ' another one is chosen.
        Radio壁仕様1.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁仕様2.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁仕様3.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁仕様4.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁仕様5.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁仕様6.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁仕様7.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁仕様8.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' The ElseIf chain means only the lowest-numbered checked button is highlighted and
        ' recorded. If none is checked, no button gets the highlight and no SelectKabeSiyo field
        ' changes, but the list step at the end still runs.
        If Radio壁仕様1.Checked = True Then
            ' The checked button gets a light cyan background (red C0, green FF, blue FF) to mark
            ' the current choice.
            Radio壁仕様1.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            ' WorkStyle picks which field receives the choice, and the field number is WorkStyle
            ' minus 8. For example, WorkStyle 9 writes to SelectKabeSiyo1 and WorkStyle 17 writes
            ' to SelectKabeSiyo9. For a WorkStyle outside 9 to 17, none of the If tests match, so
            ' the button is highlighted but nothing is stored.
            If WorkStyle = 9 Then
                SelectKabeSiyo1 = 1
            End If
            If WorkStyle = 10 Then
                SelectKabeSiyo2 = 1
            End If
            If WorkStyle = 11 Then
                SelectKabeSiyo3 = 1
            End If
            If WorkStyle = 12 Then
                SelectKabeSiyo4 = 1
            End If
            If WorkStyle = 13 Then
                SelectKabeSiyo5 = 1
            End If
            If WorkStyle = 14 Then
                SelectKabeSiyo6 = 1
            End If
            If WorkStyle = 15 Then
                SelectKabeSiyo7 = 1
            End If
            If WorkStyle = 16 Then
                SelectKabeSiyo8 = 1
            End If
            If WorkStyle = 17 Then
                SelectKabeSiyo9 = 1
            End If
        ElseIf Radio壁仕様2.Checked = True Then
            ' The same WorkStyle mapping repeats with the value 2. For example, checking button 2
            ' while WorkStyle is 12 sets SelectKabeSiyo4 to 2, and leaves the other eight fields
            ' as they were.
            Radio壁仕様2.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If WorkStyle = 9 Then
                SelectKabeSiyo1 = 2
            End If
            If WorkStyle = 10 Then
                SelectKabeSiyo2 = 2
            End If
            If WorkStyle = 11 Then
                SelectKabeSiyo3 = 2
            End If
            If WorkStyle = 12 Then
                SelectKabeSiyo4 = 2
            End If
            If WorkStyle = 13 Then
                SelectKabeSiyo5 = 2
            End If
            If WorkStyle = 14 Then
                SelectKabeSiyo6 = 2
            End If
            If WorkStyle = 15 Then
                SelectKabeSiyo7 = 2
            End If
            If WorkStyle = 16 Then
                SelectKabeSiyo8 = 2
            End If
            If WorkStyle = 17 Then
                SelectKabeSiyo9 = 2
            End If
        ElseIf Radio壁仕様3.Checked = True Then
            ' Each branch stores the button's own number, so the stored value runs from 1 to 8 and
            ' matches the position of the button in the group.
            Radio壁仕様3.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If WorkStyle = 9 Then
                SelectKabeSiyo1 = 3
            End If
            If WorkStyle = 10 Then
                SelectKabeSiyo2 = 3
            End If
            If WorkStyle = 11 Then
                SelectKabeSiyo3 = 3
            End If
            If WorkStyle = 12 Then
                SelectKabeSiyo4 = 3
            End If
            If WorkStyle = 13 Then
                SelectKabeSiyo5 = 3
            End If
            If WorkStyle = 14 Then
                SelectKabeSiyo6 = 3
            End If
            If WorkStyle = 15 Then
                SelectKabeSiyo7 = 3
            End If
            If WorkStyle = 16 Then
                SelectKabeSiyo8 = 3
            End If
            If WorkStyle = 17 Then
                SelectKabeSiyo9 = 3
            End If
        ElseIf Radio壁仕様4.Checked = True Then
            Radio壁仕様4.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If WorkStyle = 9 Then
                SelectKabeSiyo1 = 4
            End If
            If WorkStyle = 10 Then
                SelectKabeSiyo2 = 4
            End If
            If WorkStyle = 11 Then
                SelectKabeSiyo3 = 4
            End If
            If WorkStyle = 12 Then
                SelectKabeSiyo4 = 4
            End If
            If WorkStyle = 13 Then
                SelectKabeSiyo5 = 4
            End If
            If WorkStyle = 14 Then
                SelectKabeSiyo6 = 4
            End If
            If WorkStyle = 15 Then
                SelectKabeSiyo7 = 4
            End If
            If WorkStyle = 16 Then
                SelectKabeSiyo8 = 4
            End If
            If WorkStyle = 17 Then
                SelectKabeSiyo9 = 4
            End If
        ElseIf Radio壁仕様5.Checked = True Then
            Radio壁仕様5.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If WorkStyle = 9 Then
                SelectKabeSiyo1 = 5
            End If
            If WorkStyle = 10 Then
                SelectKabeSiyo2 = 5
            End If
            If WorkStyle = 11 Then
                SelectKabeSiyo3 = 5
            End If
            If WorkStyle = 12 Then
                SelectKabeSiyo4 = 5
            End If
            If WorkStyle = 13 Then
                SelectKabeSiyo5 = 5
            End If
            If WorkStyle = 14 Then
                SelectKabeSiyo6 = 5
            End If
            If WorkStyle = 15 Then
                SelectKabeSiyo7 = 5
            End If
            If WorkStyle = 16 Then
                SelectKabeSiyo8 = 5
            End If
            If WorkStyle = 17 Then
                SelectKabeSiyo9 = 5
            End If
        ElseIf Radio壁仕様6.Checked = True Then
            Radio壁仕様6.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If WorkStyle = 9 Then
                SelectKabeSiyo1 = 6
            End If
            If WorkStyle = 10 Then
                SelectKabeSiyo2 = 6
            End If
            If WorkStyle = 11 Then
                SelectKabeSiyo3 = 6
            End If
            If WorkStyle = 12 Then
                SelectKabeSiyo4 = 6
            End If
            If WorkStyle = 13 Then
                SelectKabeSiyo5 = 6
            End If
            If WorkStyle = 14 Then
                SelectKabeSiyo6 = 6
            End If
            If WorkStyle = 15 Then
                SelectKabeSiyo7 = 6
            End If
            If WorkStyle = 16 Then
                SelectKabeSiyo8 = 6
            End If
            If WorkStyle = 17 Then
                SelectKabeSiyo9 = 6
            End If
        ElseIf Radio壁仕様7.Checked = True Then
            Radio壁仕様7.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If WorkStyle = 9 Then
                SelectKabeSiyo1 = 7
            End If
            If WorkStyle = 10 Then
                SelectKabeSiyo2 = 7
            End If
            If WorkStyle = 11 Then
                SelectKabeSiyo3 = 7
            End If
            If WorkStyle = 12 Then
                SelectKabeSiyo4 = 7
            End If
            If WorkStyle = 13 Then
                SelectKabeSiyo5 = 7
            End If
            If WorkStyle = 14 Then
                SelectKabeSiyo6 = 7
            End If
            If WorkStyle = 15 Then
                SelectKabeSiyo7 = 7
            End If
            If WorkStyle = 16 Then
                SelectKabeSiyo8 = 7
            End If
            If WorkStyle = 17 Then
                SelectKabeSiyo9 = 7
            End If
        ElseIf Radio壁仕様8.Checked = True Then
            ' This is the last branch: button 8 stores 8. Adding a ninth button would need a new
            ' entry in the Handles clause, a reset line at the top, and its own branch here.
            Radio壁仕様8.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If WorkStyle = 9 Then
                SelectKabeSiyo1 = 8
            End If
            If WorkStyle = 10 Then
                SelectKabeSiyo2 = 8
            End If
            If WorkStyle = 11 Then
                SelectKabeSiyo3 = 8
            End If
            If WorkStyle = 12 Then
                SelectKabeSiyo4 = 8
            End If
            If WorkStyle = 13 Then
                SelectKabeSiyo5 = 8
            End If
            If WorkStyle = 14 Then
                SelectKabeSiyo6 = 8
            End If
            If WorkStyle = 15 Then
                SelectKabeSiyo7 = 8
            End If
            If WorkStyle = 16 Then
                SelectKabeSiyo8 = 8
            End If
            If WorkStyle = 17 Then
                SelectKabeSiyo9 = 8
            End If
        End If

        ' This step runs after the choice has been stored, so リスト８表示 can read the updated
        ' SelectKabeSiyo fields. Which path is taken depends only on the two flags, not on which
        ' button was checked.
        If TutiKABEBairituChk = False Then
            '壁仕様入力時
            If KabeNyuryokujiSiyouChk = True Then
                ' The list is refreshed only when TutiKABEBairituChk is False and
                ' KabeNyuryokujiSiyouChk is True. When both flags are False, ListBox8 keeps
                ' whatever contents and visibility it already had.
                Call リスト８表示()
            End If
        Else
            ' When TutiKABEBairituChk is True, the list is emptied before it is hidden, so stale
            ' items from an earlier selection cannot show if it is made visible again later.
            ListBox8.Items.Clear()
            ListBox8.Visible = False
        End If
    End Sub

End Class
