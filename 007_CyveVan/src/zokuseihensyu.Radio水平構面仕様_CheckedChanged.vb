' Radio-button handlers on the zokuseihensyu form turn the firing button's Tag into a stored rate
' or attribute and mark the chosen button by color. Radio水平構面仕様_CheckedChanged maps tags 0–20
' through one of two fixed tables, picked by YukaBairituChk, and tags 21–25 through rows 0–4 of
' TokuYukaSiyo, leaving the result in YukaRitu. Radio床属性_CheckedChanged copies the tag into
' YukaZokuSei, and RadioButton9_CheckedChanged only recolors its group of five. Each highlight
' step resets its whole group to the Control color and then paints the button matching the tag, so
' at most one button in a group is marked. None of the handlers reads Checked, and all read
' sender.tag late-bound.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared As Object, so it holds whatever is assigned without conversion: a boxed Integer for
    ''' literals such as 2 or 0, a Double for literals such as 1.6, or whatever type the
    ''' TokuYukaSiyo element has for tags 21–25.
    ''' </summary>
    Private YukaRitu As Object

    ''' <summary>
    ''' Checked is never read, so a call raised for a button losing its check also rewrites YukaRitu
    ''' and the highlight from that button's tag; the state left behind is whatever the last call of
    ''' a selection change wrote.
    ''' </summary>
    Private Sub Radio水平構面仕様_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Radio面材１.CheckedChanged, Radio面材２.CheckedChanged, Radio面材３.CheckedChanged, _
    Radio面材４.CheckedChanged, Radio面材５.CheckedChanged, Radio面材６.CheckedChanged, _
    Radio面材７.CheckedChanged, Radio面材８.CheckedChanged, Radio面材９.CheckedChanged, _
    Radio面材１０.CheckedChanged, Radio面材１１.CheckedChanged, Radio面材１２.CheckedChanged, _
    Radio面材１３.CheckedChanged, Radio面材１４.CheckedChanged, Radio面材１５.CheckedChanged, _
    Radio面材１６.CheckedChanged, Radio面材１７.CheckedChanged, Radio面材１８.CheckedChanged, _
    Radio面材１９.CheckedChanged, Radio面材２０.CheckedChanged, Radio面材０.CheckedChanged, _
    Radio面材４１.CheckedChanged, Radio面材４２.CheckedChanged, Radio面材４３.CheckedChanged, _
    Radio面材４４.CheckedChanged, Radio面材４５.CheckedChanged

        ' The two tables differ only for tags 6, 7, 15, 16 and 17; every other tag from 0 to 20
        ' gives the same value either way. For example, tag 7 gives 1.2 here and 1.78 in the Else
        ' table.
        If YukaBairituChk = False Then

            ' Tags outside 0–20 match no Case here, so YukaRitu keeps its previous value unless
            ' the Select on tags 21–25 below assigns it.
            Select Case sender.tag
                Case 0
                    YukaRitu = 2
                Case 1
                    YukaRitu = 1.6
                Case 2
                    YukaRitu = 1
                Case 3
                    YukaRitu = 1.4
                Case 4
                    YukaRitu = 1.12
                Case 5
                    YukaRitu = 0.7
                Case 6
                    YukaRitu = 3
                Case 7
                    YukaRitu = 1.2
                Case 8
                    YukaRitu = 0.39
                Case 9
                    YukaRitu = 0.36
                Case 10
                    YukaRitu = 0.3
                Case 11
                    YukaRitu = 0.26
                Case 12
                    YukaRitu = 0.24
                Case 13
                    YukaRitu = 0.2
                Case 14
                    YukaRitu = 0.7
                Case 15
                    YukaRitu = 0.7
                Case 16
                    YukaRitu = 0.5
                Case 17
                    YukaRitu = 0.2
                Case 18
                    YukaRitu = 0.2
                Case 19
                    YukaRitu = 0.1
                Case 20
                    ' Tag 20 yields 0 in both tables.
                    YukaRitu = 0
            End Select

        Else

            Select Case sender.tag
                Case 0
                    YukaRitu = 2
                Case 1
                    YukaRitu = 1.6
                Case 2
                    YukaRitu = 1
                Case 3
                    YukaRitu = 1.4
                Case 4
                    YukaRitu = 1.12
                Case 5
                    YukaRitu = 0.7
                Case 6
                    ' Tag 6 gives 4 here against 3 in the first table, and tag 7 gives 1.78
                    ' against 1.2.
                    YukaRitu = 4
                Case 7
                    YukaRitu = 1.78
                Case 8
                    YukaRitu = 0.39
                Case 9
                    YukaRitu = 0.36
                Case 10
                    YukaRitu = 0.3
                Case 11
                    YukaRitu = 0.26
                Case 12
                    YukaRitu = 0.24
                Case 13
                    YukaRitu = 0.2
                Case 14
                    YukaRitu = 0.7
                Case 15
                    ' Tags 15–17 also differ: 0.5, 1 and 0.7 here against 0.7, 0.5 and 0.2 in the
                    ' first table.
                    YukaRitu = 0.5
                Case 16
                    YukaRitu = 1
                Case 17
                    YukaRitu = 0.7
                Case 18
                    YukaRitu = 0.2
                Case 19
                    YukaRitu = 0.1
                Case 20
                    YukaRitu = 0
            End Select
        End If

        ' Runs after the table lookup, whatever YukaBairituChk is. Tags 21–25 map to rows 0–4 of
        ' TokuYukaSiyo, column 1, so tag 23 reads TokuYukaSiyo(2, 1). Tags 0–20 match nothing here
        ' and keep the table value. A tag outside 0–25 leaves YukaRitu at its value from an
        ' earlier call.
        Select Case sender.tag
            Case 21
                YukaRitu = TokuYukaSiyo(0, 1) '特殊床当たり率
            Case 22
                YukaRitu = TokuYukaSiyo(1, 1) '特殊床当たり率
            Case 23
                YukaRitu = TokuYukaSiyo(2, 1) '特殊床当たり率
            Case 24
                YukaRitu = TokuYukaSiyo(3, 1) '特殊床当たり率
            Case 25
                YukaRitu = TokuYukaSiyo(4, 1) '特殊床当たり率

        End Select

        ' Every button in the group goes back to the Control color first, so the highlight from
        ' any earlier selection is cleared before the new one is painted.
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

        ' The highlighted button is found from the tag, not from sender itself. Tags 0–19 map to
        ' Radio面材１ through Radio面材２０ (tag n to button n+1), tag 20 maps to Radio面材０, and tags
        ' 21–25 map to Radio面材４１ through Radio面材４５. The tags must therefore match this layout for
        ' the marked button to be the one clicked.
        If sender.tag = 0 Then
            Radio面材１.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 1 Then
            Radio面材２.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 2 Then
            Radio面材３.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 3 Then
            Radio面材４.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 4 Then
            Radio面材５.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 5 Then
            Radio面材６.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 6 Then
            Radio面材７.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 7 Then
            Radio面材８.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 8 Then
            Radio面材９.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 9 Then
            Radio面材１０.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 10 Then
            Radio面材１１.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 11 Then
            Radio面材１２.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 12 Then
            Radio面材１３.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 13 Then
            Radio面材１４.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 14 Then
            Radio面材１５.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 15 Then
            Radio面材１６.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 16 Then
            Radio面材１７.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 17 Then
            Radio面材１８.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 18 Then
            Radio面材１９.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 19 Then
            Radio面材２０.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 20 Then
            ' Tag 20 does not follow the n+1 pattern. It marks Radio面材０, the button whose table
            ' value is 0.
            Radio面材０.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        ' Tags 21–25 mark the buttons numbered 41–45, which are the ones whose rate comes from
        ' TokuYukaSiyo above.
        If sender.tag = 21 Then
            Radio面材４１.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 22 Then
            Radio面材４２.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 23 Then
            Radio面材４３.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 24 Then
            Radio面材４４.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 25 Then
            Radio面材４５.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If

    End Sub

    ''' <summary>
    ''' All three buttons share this handler, and each button's Tag is the attribute value it stands
    ''' for.
    ''' </summary>
    Private Sub Radio床属性_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio面積重心考慮無.CheckedChanged, Radio面積考慮有重心考慮無.CheckedChanged, Radio面積重心考慮有.CheckedChanged

        ' The raw Tag object is assigned with no range check and no test of Checked. A call raised
        ' for the button being unchecked also writes its tag, so YukaZokuSei ends up holding the
        ' tag from the last call.
        YukaZokuSei = sender.tag

    End Sub

    ''' <summary>
    ''' Unlike the other two handlers, this one stores no value. It only updates which of
    ''' RadioButton9–RadioButton13 is highlighted.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged, RadioButton10.CheckedChanged, RadioButton11.CheckedChanged, RadioButton12.CheckedChanged, RadioButton13.CheckedChanged

        ' Clears all five buttons first so that only the button matching the tag below stays
        ' colored.
        RadioButton9.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        RadioButton10.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        RadioButton11.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        RadioButton12.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        RadioButton13.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)

        ' The tags in this group start at 3, not 0. Tags 3–7 map in order to
        ' RadioButton9–RadioButton13, so tag 5 marks RadioButton11. Any other tag leaves all five
        ' buttons at the Control color.
        If sender.tag = 3 Then
            RadioButton9.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 4 Then
            RadioButton10.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 5 Then
            RadioButton11.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 6 Then
            RadioButton12.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If
        If sender.tag = 7 Then
            RadioButton13.BackColor = System.Drawing.Color.FromArgb((192), (255), (255))
        End If

    End Sub

End Class
