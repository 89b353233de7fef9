' Keeps a directly entered floor-area breakdown for up to three storeys in step with the form's
' Sum arrays, which this handler reads but never writes. Any of seventeen numeric inputs raises
' the handler, and the input's Tag picks the storey and the item. The typed value is stored in the
' matching Tyoku array, the input is tinted by whether it agrees with its Sum, and that storey's
' application area is recomputed into its label. Every stored value is then cross-checked in a
' fixed order, limited by Kaidate, to set or clear CheckＤＦ床面積 and TyokuYukaMensekiChk. Focus
' always ends on that checkbox.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by all seventeen inputs, so each control's Tag must hold the case number used below:
    ''' 0 to 5 for the first storey, 6 to 12 for the second and 13 to 16 for the third. A Tag
    ''' outside 0 to 16 skips the recompute, but the cross-check at the end still runs.
    ''' </summary>
    Private Sub Numeric内訳床面積算定_ValueChanged(sender As Object, e As EventArgs) Handles _
        Numeric１階床面積.ValueChanged, Numeric１階ＢＡＬ.ValueChanged, Numeric１階ＯＨ.ValueChanged, Numeric１階ポーチ.ValueChanged, Numeric１階小屋裏.ValueChanged, Numeric１階考無置換床.ValueChanged, _
        Numeric２階床面積.ValueChanged, Numeric２階ＢＡＬ.ValueChanged, Numeric２階ＯＨ.ValueChanged, Numeric２階吹抜.ValueChanged, Numeric２階小屋裏.ValueChanged, Numeric２階考無床.ValueChanged, Numeric２階考無置換床.ValueChanged, _
        Numeric３階床面積.ValueChanged, Numeric３階吹抜.ValueChanged, Numeric３階小屋裏.ValueChanged, Numeric３階考無床.ValueChanged

        ' When UtiwakeYukaSiyoChk is set, nothing is stored, tinted, recomputed or cross-checked,
        ' and focus is left where it is.
        If UtiwakeYukaSiyoChk Then
            Exit Sub
        End If

        If sender.tag >= 0 And sender.tag <= 5 Then
            Select Case sender.tag
                Case 0
                    ' The typed value is kept only when a positive sum exists for this item. With
                    ' a sum of zero or less, TyokuYukaMenseki(1) keeps its earlier value, and the
                    ' comparison below uses that stored value, not the control.
                    If SumYukaMenseki(1) > 0 Then
                        TyokuYukaMenseki(1) = Numeric１階床面積.Value
                    End If
                    ' Plain floor area is compared with the unrounded sum within ±0.001. For
                    ' example, a sum of 12.3456 and a typed 12.34 differ by 0.0056, so the input
                    ' is tinted.
                    If TyokuYukaMenseki(1) > SumYukaMenseki(1) - 0.001 And TyokuYukaMenseki(1) < SumYukaMenseki(1) + 0.001 Then
                        Numeric１階床面積.BackColor = Color.White
                    Else
                        ' A cyan tint marks an input whose stored value differs from its sum, and
                        ' white marks agreement. Only the input that raised the event is recolored
                        ' here.
                        Numeric１階床面積.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
                Case 1
                    ' The attic value is measured against the attic sum plus the removed-attic sum
                    ' together. The value is stored if that combined total is positive.
                    If SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1) > 0 Then
                        TyokuKoyaMenseki(1) = Numeric１階小屋裏.Value
                    End If
                    ' Unlike the floor-area case, the target is truncated to two decimals before
                    ' the ±0.001 test. A combined total of 12.3456 becomes Fix(1234.56)/100 =
                    ' 12.34, so 12.34 matches and 12.35 does not.
                    If TyokuKoyaMenseki(1) > Fix((SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)) * 100) / 100 - 0.001 And TyokuKoyaMenseki(1) < Fix((SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)) * 100) / 100 + 0.001 Then
                        Numeric１階小屋裏.BackColor = Color.White
                    Else
                        Numeric１階小屋裏.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
                Case 2
                    If SumBalMenseki(1) > 0 Then
                        TyokuBalMenseki(1) = Numeric１階ＢＡＬ.Value
                    End If
                    ' The balcony, overhang, porch and replacement items all use the same
                    ' truncate-to-hundredths target as the attic.
                    If TyokuBalMenseki(1) > Fix((SumBalMenseki(1) * 100)) / 100 - 0.001 And TyokuBalMenseki(1) < Fix((SumBalMenseki(1) * 100)) / 100 + 0.001 Then
                        Numeric１階ＢＡＬ.BackColor = Color.White
                    Else
                        Numeric１階ＢＡＬ.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
                Case 3
                    If SumOHMenseki(1) > 0 Then
                        TyokuOHMenseki(1) = Numeric１階ＯＨ.Value
                    End If
                    If TyokuOHMenseki(1) > Fix((SumOHMenseki(1) * 100)) / 100 - 0.001 And TyokuOHMenseki(1) < Fix((SumOHMenseki(1) * 100)) / 100 + 0.001 Then
                        Numeric１階ＯＨ.BackColor = Color.White
                    Else
                        Numeric１階ＯＨ.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
                Case 4
                    If SumPochMenseki(1) > 0 Then
                        TyokuPochMenseki(1) = Numeric１階ポーチ.Value
                    End If
                    If TyokuPochMenseki(1) > Fix((SumPochMenseki(1) * 100)) / 100 - 0.001 And TyokuPochMenseki(1) < Fix((SumPochMenseki(1) * 100)) / 100 + 0.001 Then
                        Numeric１階ポーチ.BackColor = Color.White
                    Else
                        Numeric１階ポーチ.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
                Case 5
                    If SumKoryoHoseiMenseki(1) > 0 Then
                        TyokuKoryoHoseiMenseki(1) = Numeric１階考無置換床.Value
                    End If
                    If TyokuKoryoHoseiMenseki(1) > Fix((SumKoryoHoseiMenseki(1) * 100)) / 100 - 0.001 And TyokuKoryoHoseiMenseki(1) < Fix((SumKoryoHoseiMenseki(1) * 100)) / 100 + 0.001 Then
                        Numeric１階考無置換床.BackColor = Color.White
                    Else
                        Numeric１階考無置換床.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
            End Select

            ' The first storey's application area is the floor area minus balcony, attic, overhang
            ' and porch. When YukamensekiKoryoChk is set, the replacement floor is added back. For
            ' example, 50.00 − 5.00 − 3.00 − 1.50 − 2.00 + 4.00 = 42.50.
            If YukamensekiKoryoChk Then
                ' The formula reads the controls' current values, not the Tyoku arrays. An input
                ' whose sum is zero therefore still affects the result even though its typed value
                ' was not stored.
                TyokuSinseiMenseki(1) = Val(Numeric１階床面積.Value) - Val(Numeric１階ＢＡＬ.Value) - Val(Numeric１階小屋裏.Value) - Val(Numeric１階ＯＨ.Value) - Val(Numeric１階ポーチ.Value) + Val(Numeric１階考無置換床.Value)
            Else
                TyokuSinseiMenseki(1) = Val(Numeric１階床面積.Value) - Val(Numeric１階ＢＡＬ.Value) - Val(Numeric１階小屋裏.Value) - Val(Numeric１階ＯＨ.Value) - Val(Numeric１階ポーチ.Value)
            End If
            ' Every change to a first-storey input refreshes only this storey's label. Labels for
            ' the other storeys keep their earlier text.
            Label１階申請床.Text = Format(TyokuSinseiMenseki(1), "0.00")


        ElseIf sender.tag >= 6 And sender.tag <= 12 Then
            ' The second-storey cases follow the same store, then compare, pattern. They add the
            ' open-void and excluded-floor items, which the first storey does not have.
            Select Case sender.tag
                Case 6
                    If SumYukaMenseki(2) > 0 Then
                        TyokuYukaMenseki(2) = Numeric２階床面積.Value
                    End If
                    If TyokuYukaMenseki(2) > SumYukaMenseki(2) - 0.001 And TyokuYukaMenseki(2) < SumYukaMenseki(2) + 0.001 Then
                        Numeric２階床面積.BackColor = Color.White
                    Else
                        Numeric２階床面積.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
                Case 7
                    If SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2) > 0 Then
                        TyokuKoyaMenseki(2) = Numeric２階小屋裏.Value
                    End If
                    If TyokuKoyaMenseki(2) > Fix((SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2)) * 100) / 100 - 0.001 And TyokuKoyaMenseki(2) < Fix((SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2)) * 100) / 100 + 0.001 Then
                        Numeric２階小屋裏.BackColor = Color.White
                    Else
                        Numeric２階小屋裏.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
                Case 8
                    If SumBalMenseki(2) > 0 Then
                        TyokuBalMenseki(2) = Numeric２階ＢＡＬ.Value
                    End If
                    If TyokuBalMenseki(2) > Fix((SumBalMenseki(2) * 100)) / 100 - 0.001 And TyokuBalMenseki(2) < Fix((SumBalMenseki(2) * 100)) / 100 + 0.001 Then
                        Numeric２階ＢＡＬ.BackColor = Color.White
                    Else
                        Numeric２階ＢＡＬ.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
                Case 9
                    If SumOHMenseki(2) > 0 Then
                        TyokuOHMenseki(2) = Numeric２階ＯＨ.Value
                    End If
                    If TyokuOHMenseki(2) > Fix((SumOHMenseki(2) * 100)) / 100 - 0.001 And TyokuOHMenseki(2) < Fix((SumOHMenseki(2) * 100)) / 100 + 0.001 Then
                        Numeric２階ＯＨ.BackColor = Color.White
                    Else
                        Numeric２階ＯＨ.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
                Case 10
                    If SumHukiMenseki(2) > 0 Then
                        TyokuHukiMenseki(2) = Numeric２階吹抜.Value
                    End If
                    If TyokuHukiMenseki(2) > Fix((SumHukiMenseki(2) * 100)) / 100 - 0.001 And TyokuHukiMenseki(2) < Fix((SumHukiMenseki(2) * 100)) / 100 + 0.001 Then
                        Numeric２階吹抜.BackColor = Color.White
                    Else
                        Numeric２階吹抜.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
                Case 11
                    If SumKoryoMenseki(2) > 0 Then
                        TyokuKoryoMenseki(2) = Numeric２階考無床.Value
                    End If
                    If TyokuKoryoMenseki(2) > Fix((SumKoryoMenseki(2) * 100)) / 100 - 0.001 And TyokuKoryoMenseki(2) < Fix((SumKoryoMenseki(2) * 100)) / 100 + 0.001 Then
                        Numeric２階考無床.BackColor = Color.White
                    Else
                        Numeric２階考無床.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
                Case 12
                    If SumKoryoHoseiMenseki(2) > 0 Then
                        TyokuKoryoHoseiMenseki(2) = Numeric２階考無置換床.Value
                    End If
                    If TyokuKoryoHoseiMenseki(2) > Fix((SumKoryoHoseiMenseki(2) * 100)) / 100 - 0.001 And TyokuKoryoHoseiMenseki(2) < Fix((SumKoryoHoseiMenseki(2) * 100)) / 100 + 0.001 Then
                        Numeric２階考無置換床.BackColor = Color.White
                    Else
                        Numeric２階考無置換床.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
            End Select
            If YukamensekiKoryoChk Then
                ' With YukamensekiKoryoChk set, the excluded floor is also subtracted. Kaidate
                ' decides whether the replacement floor is added back: only 2 adds it. For any
                ' Kaidate other than 1 or 2, TyokuSinseiMenseki(2) keeps its earlier value while
                ' the label below still shows it.
                If Kaidate = 1 Then
                    TyokuSinseiMenseki(2) = Val(Numeric２階床面積.Value) - Val(Numeric２階考無床.Value) - Val(Numeric２階ＢＡＬ.Value) - Val(Numeric２階小屋裏.Value) - Val(Numeric２階ＯＨ.Value) - Val(Numeric２階吹抜.Value)
                ElseIf Kaidate = 2 Then
                    TyokuSinseiMenseki(2) = Val(Numeric２階床面積.Value) - Val(Numeric２階考無床.Value) - Val(Numeric２階ＢＡＬ.Value) - Val(Numeric２階小屋裏.Value) - Val(Numeric２階ＯＨ.Value) - Val(Numeric２階吹抜.Value) + Val(Numeric２階考無置換床.Value)

                End If

            Else
                ' Without YukamensekiKoryoChk, neither the excluded floor nor the replacement
                ' floor enters the second-storey figure.
                TyokuSinseiMenseki(2) = Val(Numeric２階床面積.Value) - Val(Numeric２階ＢＡＬ.Value) - Val(Numeric２階小屋裏.Value) - Val(Numeric２階ＯＨ.Value) - Val(Numeric２階吹抜.Value)
            End If
            Label２階申請床.Text = Format(TyokuSinseiMenseki(2), "0.00")
        ElseIf sender.tag >= 13 And sender.tag <= 16 Then
            ' The third storey has only floor, attic, open-void and excluded-floor inputs, so
            ' there are no balcony, overhang or replacement cases.
            Select Case sender.tag
                Case 13
                    If SumYukaMenseki(3) > 0 Then
                        TyokuYukaMenseki(3) = Numeric３階床面積.Value
                    End If
                    If TyokuYukaMenseki(3) > SumYukaMenseki(3) - 0.001 And TyokuYukaMenseki(3) < SumYukaMenseki(3) + 0.001 Then
                        Numeric３階床面積.BackColor = Color.White
                    Else
                        Numeric３階床面積.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
                Case 14
                    If SumKoyauraMenseki(3) + SumKoyauraSakujoMenseki(3) > 0 Then
                        TyokuKoyaMenseki(3) = Numeric３階小屋裏.Value
                    End If
                    If TyokuKoyaMenseki(3) > Fix((SumKoyauraMenseki(3) + SumKoyauraSakujoMenseki(3)) * 100) / 100 - 0.001 And TyokuKoyaMenseki(3) < Fix((SumKoyauraMenseki(3) + SumKoyauraSakujoMenseki(3)) * 100) / 100 + 0.001 Then
                        Numeric３階小屋裏.BackColor = Color.White
                    Else
                        Numeric３階小屋裏.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
                Case 15
                    If SumHukiMenseki(3) > 0 Then
                        TyokuHukiMenseki(3) = Numeric３階吹抜.Value
                    End If
                    If TyokuHukiMenseki(3) > Fix((SumHukiMenseki(3) * 100)) / 100 - 0.001 And TyokuHukiMenseki(3) < Fix((SumHukiMenseki(3) * 100)) / 100 + 0.001 Then
                        Numeric３階吹抜.BackColor = Color.White
                    Else
                        Numeric３階吹抜.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
                Case 16
                    If SumKoryoMenseki(3) > 0 Then
                        TyokuKoryoMenseki(3) = Numeric３階考無床.Value
                    End If
                    If TyokuKoryoMenseki(3) > Fix((SumKoryoMenseki(3) * 100)) / 100 - 0.001 And TyokuKoryoMenseki(3) < Fix((SumKoryoMenseki(3) * 100)) / 100 + 0.001 Then
                        Numeric３階考無床.BackColor = Color.White
                    Else
                        Numeric３階考無床.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    End If
            End Select
            If YukamensekiKoryoChk Then
                ' On the third storey, the attic area is always subtracted, but the excluded area
                ' is subtracted only when YukamensekiKoryoChk is set.
                TyokuSinseiMenseki(3) = Val(Numeric３階床面積.Value) - Val(Numeric３階考無床.Value) - Val(Numeric３階小屋裏.Value) - Val(Numeric３階吹抜.Value)
            Else
                ' For example, 40.00 − 2.50 − 3.00 = 34.50 is shown as "34.50".
                TyokuSinseiMenseki(3) = Val(Numeric３階床面積.Value) - Val(Numeric３階小屋裏.Value) - Val(Numeric３階吹抜.Value)
            End If
            ' Format with "0.00" always shows two decimals, so a result of 34.5 is displayed as
            ' 34.50.
            Label３階申請床.Text = Format(TyokuSinseiMenseki(3), "0.00")

        End If

        ' The cross-check re-tests every stored value, not just the one that changed, so a
        ' mismatch on any storey keeps the flag raised. The tests run in a fixed order, and the
        ' first failure jumps to FocusSet. That jump skips the clearing step, which is reached
        ' only if every applicable test passes.
        If TyokuYukaMenseki(1) > SumYukaMenseki(1) - 0.001 And TyokuYukaMenseki(1) < SumYukaMenseki(1) + 0.001 Then
        Else
            ' Assigning 1 to Checked converts to True. TyokuYukaMensekiChk records the same
            ' mismatch state for code outside this handler.
            CheckＤＦ床面積.Checked = 1
            TyokuYukaMensekiChk = 1
            GoTo FocusSet
        End If
        If TyokuKoyaMenseki(1) > Fix((SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)) * 100) / 100 - 0.001 And TyokuKoyaMenseki(1) < Fix((SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)) * 100) / 100 + 0.001 Then
        Else
            CheckＤＦ床面積.Checked = 1
            TyokuYukaMensekiChk = 1
            GoTo FocusSet
        End If

        ' First-storey floor, attic and porch are checked for every Kaidate. Note that balcony and
        ' overhang come later, inside the Kaidate branch.
        If TyokuPochMenseki(1) > (Fix(SumPochMenseki(1) * 100) / 100) - 0.001 And TyokuPochMenseki(1) < (Fix(SumPochMenseki(1) * 100) / 100 + 0.001) Then
        Else
            CheckＤＦ床面積.Checked = 1
            TyokuYukaMensekiChk = 1
            GoTo FocusSet
        End If
        ' When Kaidate is 0, only the three first-storey items above are checked. Balcony,
        ' overhang, replacement floor and all upper-storey values are then ignored, even if they
        ' differ from their sums.
        If Kaidate = 0 Then
        Else
            ' This branch is reached for any nonzero Kaidate. It checks the rest of the first
            ' storey, then the second storey's floor, attic, open void and excluded floor.
            If TyokuBalMenseki(1) > (Fix(SumBalMenseki(1) * 100) / 100) - 0.001 And TyokuBalMenseki(1) < (Fix(SumBalMenseki(1) * 100) / 100 + 0.001) Then
            Else
                CheckＤＦ床面積.Checked = 1
                TyokuYukaMensekiChk = 1
                GoTo FocusSet
            End If
            If TyokuOHMenseki(1) > (Fix(SumOHMenseki(1) * 100) / 100) - 0.001 And TyokuOHMenseki(1) < (Fix(SumOHMenseki(1) * 100) / 100 + 0.001) Then
            Else
                CheckＤＦ床面積.Checked = 1
                TyokuYukaMensekiChk = 1
                GoTo FocusSet
            End If
            If TyokuKoryoHoseiMenseki(1) > Fix((SumKoryoHoseiMenseki(1) * 100)) / 100 - 0.001 And TyokuKoryoHoseiMenseki(1) < Fix((SumKoryoHoseiMenseki(1) * 100)) / 100 + 0.001 Then
            Else
                CheckＤＦ床面積.Checked = 1
                TyokuYukaMensekiChk = 1
                GoTo FocusSet
            End If
            ' The second-storey floor area, like the first storey's, is compared with its
            ' unrounded sum.
            If TyokuYukaMenseki(2) > SumYukaMenseki(2) - 0.001 And TyokuYukaMenseki(2) < SumYukaMenseki(2) + 0.001 Then
            Else
                CheckＤＦ床面積.Checked = 1
                TyokuYukaMensekiChk = 1
                GoTo FocusSet
            End If

            If TyokuKoyaMenseki(2) > Fix((SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2)) * 100) / 100 - 0.001 And TyokuKoyaMenseki(2) < Fix((SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2)) * 100) / 100 + 0.001 Then
            Else
                CheckＤＦ床面積.Checked = 1
                TyokuYukaMensekiChk = 1
                GoTo FocusSet
            End If
            If TyokuHukiMenseki(2) > (Fix(SumHukiMenseki(2) * 100) / 100) - 0.001 And TyokuHukiMenseki(2) < (Fix(SumHukiMenseki(2) * 100) / 100 + 0.001) Then
            Else
                CheckＤＦ床面積.Checked = 1
                TyokuYukaMensekiChk = 1
                GoTo FocusSet
            End If
            If TyokuKoryoMenseki(2) > Fix((SumKoryoMenseki(2) * 100)) / 100 - 0.001 And TyokuKoryoMenseki(2) < Fix((SumKoryoMenseki(2) * 100)) / 100 + 0.001 Then

            Else
                CheckＤＦ床面積.Checked = 1
                TyokuYukaMensekiChk = 1
                GoTo FocusSet
            End If
            ' When Kaidate is 1, checking stops after the second-storey excluded floor.
            ' Second-storey balcony, overhang and replacement floor, and every third-storey value,
            ' do not affect the flag.
            If Kaidate = 1 Then
            Else
                ' For any other nonzero Kaidate, the remaining second-storey items and all four
                ' third-storey items are also checked.
                If TyokuBalMenseki(2) > Fix((SumBalMenseki(2) * 100)) / 100 - 0.001 And TyokuBalMenseki(2) < Fix((SumBalMenseki(2) * 100)) / 100 + 0.001 Then
                Else
                    CheckＤＦ床面積.Checked = 1
                    TyokuYukaMensekiChk = 1
                    GoTo FocusSet
                End If
                If TyokuOHMenseki(2) > Fix((SumOHMenseki(2) * 100)) / 100 - 0.001 And TyokuOHMenseki(2) < Fix((SumOHMenseki(2) * 100)) / 100 + 0.001 Then
                Else
                    CheckＤＦ床面積.Checked = 1
                    TyokuYukaMensekiChk = 1
                    GoTo FocusSet
                End If
                If TyokuKoryoHoseiMenseki(2) > Fix((SumKoryoHoseiMenseki(2) * 100)) / 100 - 0.001 And TyokuKoryoHoseiMenseki(2) < Fix((SumKoryoHoseiMenseki(2) * 100)) / 100 + 0.001 Then
                Else
                    CheckＤＦ床面積.Checked = 1
                    TyokuYukaMensekiChk = 1
                    GoTo FocusSet
                End If
                ' The third-storey floor area uses the unrounded sum, as the other storeys' floor
                ' areas do.
                If TyokuYukaMenseki(3) > SumYukaMenseki(3) - 0.001 And TyokuYukaMenseki(3) < SumYukaMenseki(3) + 0.001 Then
                Else
                    CheckＤＦ床面積.Checked = 1
                    TyokuYukaMensekiChk = 1
                    GoTo FocusSet
                End If
                If TyokuKoyaMenseki(3) > Fix((SumKoyauraMenseki(3) + SumKoyauraSakujoMenseki(3)) * 100) / 100 - 0.001 And TyokuKoyaMenseki(3) < Fix((SumKoyauraMenseki(3) + SumKoyauraSakujoMenseki(3)) * 100) / 100 + 0.001 Then
                Else
                    CheckＤＦ床面積.Checked = 1
                    TyokuYukaMensekiChk = 1
                    GoTo FocusSet
                End If
                If TyokuHukiMenseki(3) > Fix((SumHukiMenseki(3) * 100)) / 100 - 0.001 And TyokuHukiMenseki(3) < Fix((SumHukiMenseki(3) * 100)) / 100 + 0.001 Then
                Else
                    CheckＤＦ床面積.Checked = 1
                    TyokuYukaMensekiChk = 1
                    GoTo FocusSet
                End If
                If TyokuKoryoMenseki(3) > Fix((SumKoryoMenseki(3) * 100)) / 100 - 0.001 And TyokuKoryoMenseki(3) < Fix((SumKoryoMenseki(3) * 100)) / 100 + 0.001 Then
                Else
                    CheckＤＦ床面積.Checked = 1
                    TyokuYukaMensekiChk = 1
                    GoTo FocusSet
                End If
            End If
        End If
        ' Reached only when no applicable test failed. Assigning 0 converts to False, and the
        ' mismatch flag is cleared.
        CheckＤＦ床面積.Checked = 0
        TyokuYukaMensekiChk = 0
' Both the mismatch path and the all-clear path arrive here, so focus moves to the checkbox after
' every recompute. This also moves focus away from the input that was just edited.
FocusSet:
        CheckＤＦ床面積.Focus()
    End Sub

End Class
