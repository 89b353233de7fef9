Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the floor-area panel from the drawn area totals in three stages. First it
    ''' recomputes SumSinseiMenseki for each storey from the unrounded Sum arrays. Then it lays out
    ''' the formula labels and rows, depending on whether any upper floor has unconsidered area.
    ''' Finally it fills each floor's NumericUpDown fields with rounded values, ±0.04 windows and
    ''' the kept manual values. It reads Kaidate, YukamensekiKoryoChk and TyokuYukaMensekiChk. The
    ''' Tyoku arrays it clamps and resets are fields, so the next call starts from the adjusted
    ''' values, not from what the user last typed.
    ''' </summary>
    Private Sub TyokuNyuryokuYukaMenseki()
        ' These arrays are indexed by floor 1..3, and index 0 is never used. They are local and
        ' start at zero on every call, so entries for a floor that is not processed stay 0.
        Dim YukaSyuseiTani As Single() = New Single(3) {}
        ' KoyaTani holds one truncated figure per floor for both attic totals added together. No
        ' separate rounded value exists for the removed-attic total, so a single manual attic
        ' field covers both.
        Dim KoyaTani As Single() = New Single(3) {}
        ' BalTani is filled only for floors 1 and 2, and floor 2 only in the three-storey branch.
        ' Index 3 stays at its initial zero on every call.
        Dim BalTani As Single() = New Single(3) {}
        ' OHTani follows the same pattern as BalTani: floor 1 from two storeys up and floor 2 only
        ' for three storeys. Index 3 is never written.
        Dim OHTani As Single() = New Single(3) {}
        ' PochTani is filled only at index 1, because the porch exists only on floor 1 in every
        ' formula below.
        Dim PochTani As Single() = New Single(3) {}
        ' HukiTani is filled only for floors 2 and 3. Floor 1 has no void term in either the
        ' unrounded or the adjusted totals.
        Dim HukiTani As Single() = New Single(3) {}
        ' KoryoTani is filled only for floors 2 and 3, the floors whose own unconsidered area is
        ' subtracted in outer-line mode.
        Dim KoryoTani As Single() = New Single(3) {}
        ' KoryoHoseiTani is filled only for floors 1 and 2, the floors that receive a substitution
        ' area. Floor 2 gets a value only in the three-storey branch.
        Dim KoryoHoseiTani As Single() = New Single(3) {}

        ' UtiwakeYukaSiyoChk stays True from here until the last line of this routine. No
        ' Try/Finally surrounds the body, so if any step below throws, the flag is left True.
        UtiwakeYukaSiyoChk = True
        '側壁線・外面線のどちらを使うかチェック
        If YukamensekiKoryoChk = True Then
            ' In outer-line mode, floor 1 adds the substitution area to its total. For example,
            ' 100 − 5 balcony − 3 attic − 0 removed attic − 2 overhang − 4 porch + 4 substitution
            ' = 90. Floor 1 has a porch term but no void term.
            SumSinseiMenseki(1) = SumYukaMensekiB(1) - _
                              SumBalMenseki(1) - _
                              SumKoyauraMenseki(1) - _
                              SumKoyauraSakujoMenseki(1) - _
                              SumOHMenseki(1) - _
                              SumPochMenseki(1) + _
                              SumKoryoHoseiMenseki(1)
        Else
            ' Side-wall mode drops the substitution term; the deductions are the same as in
            ' outer-line mode.
            SumSinseiMenseki(1) = SumYukaMensekiB(1) - _
              SumBalMenseki(1) - _
              SumKoyauraMenseki(1) - _
              SumKoyauraSakujoMenseki(1) - _
              SumOHMenseki(1) - _
              SumPochMenseki(1)
        End If

        ' Kaidate 0 computes floor 1 only, 1 adds floor 2, and 2 adds floor 3. Totals for floors
        ' not computed keep whatever they held before this call.
        If Kaidate = 0 Then
        Else
            '側壁線・外面線のどちらを使うかチェック
            If YukamensekiKoryoChk = True Then
                ' In outer-line mode, floor 2 subtracts its own unconsidered area and adds the
                ' substitution area passed down from floor 3. Floor 2 has a void term but no porch
                ' term.
                SumSinseiMenseki(2) = SumYukaMensekiB(2) - _
                                  SumKoryoMenseki(2) - _
                                  SumBalMenseki(2) - _
                                  SumKoyauraMenseki(2) - _
                                  SumKoyauraSakujoMenseki(2) - _
                                  SumOHMenseki(2) - _
                                  SumHukiMenseki(2) + _
                                  SumKoryoHoseiMenseki(2)
            Else
                ' Side-wall mode keeps floor 2's unconsidered area inside the total and drops the
                ' substitution term. For example, floor area 60 minus balcony 3, attic 2, removed
                ' attic 0, overhang 1 and void 4 gives 60 − 3 − 2 − 0 − 1 − 4 = 50.
                SumSinseiMenseki(2) = SumYukaMensekiB(2) - _
                  SumBalMenseki(2) - _
                  SumKoyauraMenseki(2) - _
                  SumKoyauraSakujoMenseki(2) - _
                  SumOHMenseki(2) - _
                  SumHukiMenseki(2)
            End If
            ' With two storeys, the floor-3 total is skipped. The jump lands at the control setup,
            ' so the rest of the routine still runs.
            If Kaidate = 1 Then
                ' Leaving the If block here skips only the floor-3 formulas. SumSinseiMenseki(3)
                ' keeps its earlier value, and the two-storey branch below never writes it to a
                ' label.
                GoTo jump0
            End If
            '側壁線・外面線のどちらを使うかチェック
            If YukamensekiKoryoChk = True Then
                ' Floor 3 has no balcony, overhang, porch or substitution term. Only the attic,
                ' the void and, in outer-line mode, its own unconsidered area are subtracted.
                SumSinseiMenseki(3) = SumYukaMensekiB(3) - _
                                  SumKoryoMenseki(3) - _
                                  SumKoyauraMenseki(3) - _
                                  SumKoyauraSakujoMenseki(3) - _
                                  SumHukiMenseki(3)

            Else
                ' Side-wall mode keeps floor 3's unconsidered area inside its total. For example,
                ' 40 − 2 attic − 0 removed attic − 3 void = 35. Outer-line mode with 5 of
                ' unconsidered area would give 30 for the same floor.
                SumSinseiMenseki(3) = SumYukaMensekiB(3) - _
                                  SumKoyauraMenseki(3) - _
                                  SumKoyauraSakujoMenseki(3) - _
                                  SumHukiMenseki(3)
            End If
        End If
' Control layout starts here for every storey count. From this point, the SumSinseiMenseki totals
' computed above are read only by the four-place reference labels of each floor.
jump0:

        ' The substitution fields start greyed and disabled here. The storey-count branches below
        ' enable and colour them again only where they apply.
        Numeric１階考無置換床.Enabled = False
        LabelＤＦ１階考無置換床.Enabled = False
        Numeric２階考無置換床.Enabled = False
        LabelＤＦ２階考無置換床.Enabled = False

        ' Color.FromKnownColor(KnownColor.Control) gives the system colour for control faces.
        ' Fields greyed this way therefore follow the Windows colour scheme rather than a fixed
        ' RGB value.
        Numeric１階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
        LabelＤＦ１階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
        Numeric２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
        LabelＤＦ２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' When neither upper floor has unconsidered area, there is nothing to substitute. The
        ' single formula is shown, every unconsidered and substitution row is hidden, and the
        ' result row moves up.
        If SumKoryoMenseki(2) = 0 And SumKoryoMenseki(3) = 0 Then
            ' Only the first formula label stays visible. Its text is the same single formula used
            ' for one storey with unconsidered area and for side-wall mode.
            Label算定方法１.Visible = True
            Label算定方法１.Text = "申請床面積 ＝ 壁量用床面積－小屋裏物置等面積－Ｂａｌ－ＯＨ－ポーチ－吹抜"
            Label算定方法２.Visible = False
            Label算定方法３.Visible = False
            Label算定方法４.Visible = False
            Label算定方法５.Visible = False
            ' Label73, Label81 and Label87 are hidden here together with the floor-2 and floor-3
            ' unconsidered-area fields. They are shown together with them at the end of the other
            ' branch, so the three move as one group.
            Label73.Visible = False
            Label81.Visible = False
            Label87.Visible = False
            Numeric２階考無床.Visible = False
            LabelＤＦ２階考無床.Visible = False
            Numeric３階考無床.Visible = False
            LabelＤＦ３階考無床.Visible = False
            ' Hiding goes further than the disabling done after jump0. When neither upper floor
            ' has unconsidered area, the substitution fields leave the layout in both modes.
            Numeric１階考無置換床.Visible = False
            LabelＤＦ１階考無置換床.Visible = False
            Numeric２階考無置換床.Visible = False
            LabelＤＦ２階考無置換床.Visible = False
            ' Label108, Label117, Label74 and Label84 follow the substitution row. They are hidden
            ' here and in side-wall mode, and shown only in outer-line mode when unconsidered area
            ' exists.
            Label108.Visible = False
            Label117.Visible = False
            Label74.Visible = False
            Label84.Visible = False

            ' The result row moves by 30 pixels for each row shown above it: 241 with no
            ' unconsidered rows, 271 with the unconsidered-area row, and 301 when the substitution
            ' row is shown as well.
            Label75.Top = 241
            Label１階申請床.Top = 241
            LabelＤＦ１階申請床.Top = 241
            Label２階申請床.Top = 241
            LabelＤＦ２階申請床.Top = 241
            Label３階申請床.Top = 241
            LabelＤＦ３階申請床.Top = 241
            ' The box is unchecked before it is disabled, so it cannot stay ticked while there is
            ' no unconsidered area.
            Check考慮無床面有.Checked = False
            Check考慮無床面有.Enabled = False
        Else
            ' The check box becomes usable again whenever an upper floor has nonzero unconsidered
            ' area. Its Checked state is left as it was, while the other branch clears it before
            ' disabling.
            Check考慮無床面有.Enabled = True

            '側壁線・外面線のどちらを使うかチェック
            If YukamensekiKoryoChk = True Then
                ' In outer-line mode the formula text depends on the storey count. A Kaidate other
                ' than 0, 1 or 2 leaves the labels with their previous text and visibility.
                Label算定方法１.Visible = True
                ' Kaidate 0 gets the single formula even when SumKoryoMenseki(2) or
                ' SumKoryoMenseki(3) is nonzero, because the one-storey totals in this routine
                ' never read those values.
                If Kaidate = 0 Then
                    Label算定方法１.Text = "申請床面積 ＝ 壁量用床面積－小屋裏物置等面積－Ｂａｌ－ＯＨ－ポーチ－吹抜"
                    Label算定方法２.Visible = False
                    Label算定方法３.Visible = False
                    Label算定方法４.Visible = False
                    Label算定方法５.Visible = False

                ElseIf Kaidate = 1 Then
                    ' For two storeys the upper floor's formula takes the first line and floor 1's
                    ' formula the second. The third line then shows the substitution share as a
                    ' worked figure.
                    Label算定方法１.Text = "２階申請床面積 ＝ 壁量用床面積－考慮無床面積－小屋裏物置等面積－吹抜"
                    Label算定方法２.Text = "１階申請床面積 ＝ 壁量用床面積＋考慮無置換面積－小屋裏物置等面積－Ｂａｌ－ＯＨ－ポーチ"
                    ' The substitution area given to floor 1 is floor 2's unconsidered area times
                    ' (1 − JisinRyoku(2)/JisinRyoku(1)). For example, 12.5000 * (1-40/50) =
                    ' 2.5000. The JisinRyoku values are joined in their default string form; only
                    ' the two areas are formatted to four places.
                    Label算定方法３.Text = "考慮無置換面積： " & _
                        Format(SumKoryoMenseki(2), "0.0000") & _
                        " * (1-" & _
                        JisinRyoku(2) & _
                        "/" & _
                        JisinRyoku(1) & _
                        ") = " & _
                        Format(SumKoryoMenseki(2) * _
                        (1 - JisinRyoku(2) / JisinRyoku(1)), "0.0000")
                    ' Formula labels ４ and ５ stay hidden for two storeys, because only one
                    ' substitution share, from floor 2 into floor 1, is shown.
                    Label算定方法２.Visible = True
                    Label算定方法３.Visible = True
                    Label算定方法４.Visible = False
                    Label算定方法５.Visible = False
                ElseIf Kaidate = 2 Then
                    ' For three storeys the three floor formulas take lines one to three, top
                    ' floor first. Lines four and five hold the two substitution shares as worked
                    ' figures.
                    Label算定方法１.Text = "３階申請床面積 ＝ 壁量用床面積－考慮無床面積－小屋裏物置等面積－吹抜"
                    ' Floor 2 is the only floor whose formula text both adds a substitution area
                    ' and subtracts its own unconsidered area. This matches the outer-line
                    ' SumSinseiMenseki(2) computed at the top.
                    Label算定方法２.Text = "２階申請床面積 ＝ 壁量用床面積＋考慮無置換面積－考慮無床面積－小屋裏物置等面積－Ｂａｌ－ＯＨ－吹抜"
                    Label算定方法３.Text = "１階申請床面積 ＝ 壁量用床面積＋考慮無置換面積－小屋裏物置等面積－Ｂａｌ－ＯＨ－ポーチ"
                    ' With three storeys, floor 1 still takes its share from floor 2's
                    ' unconsidered area, with the same ratio as for two storeys.
                    Label算定方法４.Text = "１階考慮無置換面積： " & _
                          Format(SumKoryoMenseki(2), "0.0000") & _
                          " * (1-" & _
                          JisinRyoku(2) & _
                          "/" & _
                          JisinRyoku(1) & _
                          ") = " & _
                          Format(SumKoryoMenseki(2) * _
                          (1 - JisinRyoku(2) / JisinRyoku(1)), "0.0000")
                    ' Floor 2 takes its share from floor 3's unconsidered area, using the ratio
                    ' JisinRyoku(3)/JisinRyoku(2). For example, 8.0000 * (1-30/40) = 2.0000.
                    Label算定方法５.Text = "２階考慮無置換面積： " & _
                         Format(SumKoryoMenseki(3), "0.0000") & _
                         " * (1-" & _
                         JisinRyoku(3) & _
                         "/" & _
                         JisinRyoku(2) & _
                         ") = " & _
                         Format(SumKoryoMenseki(3) * _
                         (1 - JisinRyoku(3) / JisinRyoku(2)), "0.0000")
                    ' All five formula labels are visible only in this three-storey, outer-line
                    ' case.
                    Label算定方法２.Visible = True
                    Label算定方法３.Visible = True
                    Label算定方法４.Visible = True
                    Label算定方法５.Visible = True


                End If

                ' The substitution fields are made visible for both floors whatever the storey
                ' count; which ones are enabled is decided further down.
                Numeric１階考無置換床.Visible = True
                LabelＤＦ１階考無置換床.Visible = True
                Numeric２階考無置換床.Visible = True
                LabelＤＦ２階考無置換床.Visible = True

                ' These four labels share the substitution row's visibility. Label74 and Label84
                ' are also enabled here, and disabled as well as hidden in side-wall mode.
                Label108.Visible = True
                Label117.Visible = True
                Label74.Enabled = True
                Label84.Enabled = True
                Label74.Visible = True
                Label84.Visible = True

                Label75.Top = 301
                Label１階申請床.Top = 301
                LabelＤＦ１階申請床.Top = 301
                Label２階申請床.Top = 301
                LabelＤＦ２階申請床.Top = 301
                Label３階申請床.Top = 301
                LabelＤＦ３階申請床.Top = 301

            Else
                ' Side-wall mode shows the single formula and hides the substitution row. The
                ' unconsidered-area row is still shown further down.
                Label算定方法１.Visible = True
                ' The single-formula text is the same as in the no-unconsidered case. In side-wall
                ' mode the unconsidered-area row below stays visible while the substitution row is
                ' hidden.
                Label算定方法１.Text = "申請床面積 ＝ 壁量用床面積－小屋裏物置等面積－Ｂａｌ－ＯＨ－ポーチ－吹抜"
                Label算定方法２.Visible = False
                Label算定方法３.Visible = False
                Label算定方法４.Visible = False
                Label算定方法５.Visible = False
                Numeric１階考無置換床.Visible = False
                LabelＤＦ１階考無置換床.Visible = False
                Numeric２階考無置換床.Visible = False
                LabelＤＦ２階考無置換床.Visible = False
                Label108.Visible = False
                Label117.Visible = False
                ' Label74 and Label84 are disabled and hidden in side-wall mode, the reverse of
                ' what the outer-line branch does for them.
                Label74.Enabled = False
                Label84.Enabled = False
                Label74.Visible = False
                Label84.Visible = False

                Label75.Top = 271
                Label１階申請床.Top = 271
                LabelＤＦ１階申請床.Top = 271
                Label２階申請床.Top = 271
                LabelＤＦ２階申請床.Top = 271
                Label３階申請床.Top = 271
                LabelＤＦ３階申請床.Top = 271

            End If


            ' The unconsidered-area row for floors 2 and 3 is shown whenever an upper floor has
            ' unconsidered area, in either mode.
            Label73.Visible = True
            Label81.Visible = True
            Label87.Visible = True
            Numeric２階考無床.Visible = True
            LabelＤＦ２階考無床.Visible = True
            Numeric３階考無床.Visible = True
            LabelＤＦ３階考無床.Visible = True
        End If


        ' When floor 1 has no drawn floor area, every field on every floor is disabled, greyed and
        ' reset, whatever the storey count.
        If SumYukaMenseki(1) = 0 Then
            ' The box is unchecked as well as disabled, so it cannot stay on while the fields are
            ' empty.
            CheckＤＦ床面積.Checked = False
            CheckＤＦ床面積.Enabled = False
            ' ButtonＤＦ元 is disabled together with the check box. Both become enabled again
            ' together in the Else branch.
            ButtonＤＦ元.Enabled = False

            ' All three labels are disabled here. In the Else branch their state follows the
            ' storey count: Label83 is on for every storey count, Label119 from two storeys, and
            ' Label120 only for three.
            Label83.Enabled = False
            Label119.Enabled = False
            Label120.Enabled = False

            ' Label76 is greyed here. The Else branch sets it back to white, while Label67 below
            ' goes back to cyan.
            Label76.Enabled = False
            Label76.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label算定方法１.Enabled = False
            Label算定方法２.Enabled = False

            Label67.Enabled = False
            Label67.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label68.Enabled = False
            Label69.Enabled = False
            Label70.Enabled = False
            Label71.Enabled = False
            Label72.Enabled = False

            Label73.Enabled = False


            ' Label75 is greyed here and set to light yellow (255,255,192) in the Else branch, the
            ' colour also used for the reference labels.
            Label75.Enabled = False
            Label75.BackColor = Color.FromKnownColor(KnownColor.Control)


            ' Every floor-1 field, including the substitution field, is disabled whatever Kaidate
            ' holds. A drawing with no floor-1 area therefore leaves nothing editable on any
            ' floor.
            Numeric１階床面積.Enabled = False
            LabelＤＦ１階床面積.Enabled = False
            Numeric１階小屋裏.Enabled = False
            LabelＤＦ１階小屋裏.Enabled = False
            Numeric１階ＢＡＬ.Enabled = False
            LabelＤＦ１階ＢＡＬ.Enabled = False
            Numeric１階ＯＨ.Enabled = False
            LabelＤＦ１階ＯＨ.Enabled = False
            Numeric１階ポーチ.Enabled = False
            LabelＤＦ１階ポーチ.Enabled = False
            Numeric１階考無置換床.Enabled = False
            LabelＤＦ１階考無置換床.Enabled = False
            Label１階申請床.Enabled = False
            LabelＤＦ１階申請床.Enabled = False

            Numeric１階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ１階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric１階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ１階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric１階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ１階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric１階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ１階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric１階ポーチ.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ１階ポーチ.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric１階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ１階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label１階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ１階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' The range is widened to 0..1000 before Value is set to 0. A narrow window left from
            ' an earlier call, such as 85.34..85.42, would make NumericUpDown reject 0.
            Numeric１階床面積.Minimum = 0
            Numeric１階小屋裏.Minimum = 0
            Numeric１階ＢＡＬ.Minimum = 0
            Numeric１階ＯＨ.Minimum = 0
            Numeric１階ポーチ.Minimum = 0
            Numeric１階考無置換床.Minimum = 0

            ' A Maximum of 1000 keeps 0 inside the range and clears any narrow window left near a
            ' larger value. The Else branch replaces it with a ±0.04 window on the next call that
            ' has floor-1 area.
            Numeric１階床面積.Maximum = 1000
            Numeric１階小屋裏.Maximum = 1000
            Numeric１階ＢＡＬ.Maximum = 1000
            Numeric１階ＯＨ.Maximum = 1000
            Numeric１階ポーチ.Maximum = 1000
            Numeric１階考無置換床.Maximum = 1000

            ' Values go to 0 and reference labels to empty text, so no figure from an earlier
            ' drawing stays on screen.
            Numeric１階床面積.Value = 0
            LabelＤＦ１階床面積.Text = ""
            Numeric１階小屋裏.Value = 0
            LabelＤＦ１階小屋裏.Text = ""
            Numeric１階ＢＡＬ.Value = 0
            LabelＤＦ１階ＢＡＬ.Text = ""
            Numeric１階ＯＨ.Value = 0
            LabelＤＦ１階ＯＨ.Text = ""
            Numeric１階ポーチ.Value = 0
            LabelＤＦ１階ポーチ.Text = ""
            Numeric１階考無置換床.Value = 0
            LabelＤＦ１階考無置換床.Text = ""
            ' The result labels are plain labels, so only their text is cleared. They have no
            ' range to reset.
            Label１階申請床.Text = ""
            LabelＤＦ１階申請床.Text = ""


            ' Floor 2 is reset in the same passes as floor 1: disable, grey, widen the range, then
            ' zero the value. Its list adds the void and unconsidered-area fields, which floor 1
            ' does not have.
            Numeric２階床面積.Enabled = False
            LabelＤＦ２階床面積.Enabled = False
            Numeric２階小屋裏.Enabled = False
            LabelＤＦ２階小屋裏.Enabled = False
            Numeric２階ＢＡＬ.Enabled = False
            LabelＤＦ２階ＢＡＬ.Enabled = False
            Numeric２階ＯＨ.Enabled = False
            LabelＤＦ２階ＯＨ.Enabled = False
            Numeric２階吹抜.Enabled = False
            LabelＤＦ２階吹抜.Enabled = False
            Numeric２階考無床.Enabled = False
            LabelＤＦ２階考無床.Enabled = False
            Numeric２階考無置換床.Enabled = False
            LabelＤＦ２階考無置換床.Enabled = False
            Label２階申請床.Enabled = False
            LabelＤＦ２階申請床.Enabled = False

            Numeric２階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric２階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric２階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric２階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric２階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric２階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label２階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' The floor-2 range is widened before its values are reset to 0, as for floor 1.
            Numeric２階床面積.Minimum = 0
            Numeric２階小屋裏.Minimum = 0
            Numeric２階ＢＡＬ.Minimum = 0
            Numeric２階ＯＨ.Minimum = 0
            Numeric２階吹抜.Minimum = 0
            Numeric２階考無床.Minimum = 0
            Numeric２階考無置換床.Minimum = 0

            Numeric２階床面積.Maximum = 1000
            Numeric２階小屋裏.Maximum = 1000
            Numeric２階ＢＡＬ.Maximum = 1000
            Numeric２階ＯＨ.Maximum = 1000
            Numeric２階吹抜.Maximum = 1000
            Numeric２階考無床.Maximum = 1000
            Numeric２階考無置換床.Maximum = 1000

            ' The floor-2 values are written only after both Minimum and Maximum were set above,
            ' so 0 is within 0..1000 at the moment it is assigned.
            Numeric２階床面積.Value = 0
            LabelＤＦ２階床面積.Text = ""
            Numeric２階小屋裏.Value = 0
            LabelＤＦ２階小屋裏.Text = ""
            Numeric２階ＢＡＬ.Value = 0
            LabelＤＦ２階ＢＡＬ.Text = ""
            Numeric２階ＯＨ.Value = 0
            LabelＤＦ２階ＯＨ.Text = ""
            Numeric２階吹抜.Value = 0
            LabelＤＦ２階吹抜.Text = ""
            Numeric２階考無床.Value = 0
            LabelＤＦ２階考無床.Text = ""
            Numeric２階考無置換床.Value = 0
            LabelＤＦ２階考無置換床.Text = ""
            Label２階申請床.Text = ""
            LabelＤＦ２階申請床.Text = ""


            ' Floor 3 has fewer fields than the lower floors. No balcony, overhang, porch or
            ' substitution controls exist for it in this routine.
            Numeric３階床面積.Enabled = False
            LabelＤＦ３階床面積.Enabled = False
            Numeric３階小屋裏.Enabled = False
            LabelＤＦ３階小屋裏.Enabled = False
            Numeric３階吹抜.Enabled = False
            LabelＤＦ３階吹抜.Enabled = False
            Numeric３階考無床.Enabled = False
            LabelＤＦ３階考無床.Enabled = False
            Label３階申請床.Enabled = False
            LabelＤＦ３階申請床.Enabled = False

            Numeric３階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ３階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric３階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ３階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric３階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ３階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric３階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ３階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label３階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ３階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' The floor-3 range is widened before its values are reset to 0, as for floor 1.
            Numeric３階床面積.Minimum = 0
            Numeric３階小屋裏.Minimum = 0
            Numeric３階吹抜.Minimum = 0
            Numeric３階考無床.Minimum = 0

            Numeric３階床面積.Maximum = 1000
            Numeric３階小屋裏.Maximum = 1000
            Numeric３階吹抜.Maximum = 1000
            Numeric３階考無床.Maximum = 1000


            ' Once floor 3 is cleared, every Value on the panel is 0 and every reference label is
            ' empty, so the panel shows no figures from an earlier drawing.
            Numeric３階床面積.Value = 0
            LabelＤＦ３階床面積.Text = ""
            Numeric３階小屋裏.Value = 0
            LabelＤＦ３階小屋裏.Text = ""
            Numeric３階吹抜.Value = 0
            LabelＤＦ３階吹抜.Text = ""
            Numeric３階考無床.Value = 0
            LabelＤＦ３階考無床.Text = ""
            Label３階申請床.Text = ""
            LabelＤＦ３階申請床.Text = ""
        Else
            'Checkの値が真のときは、許容範囲を入れる
            'Checkの値が偽のときは、いままでの方式

            CheckＤＦ床面積.Enabled = True
            ButtonＤＦ元.Enabled = True

            ' These labels are enabled and coloured for every storey count. Only Label83, Label119
            ' and Label120 vary with Kaidate below.
            Label67.Enabled = True
            Label67.BackColor = Color.Cyan
            Label68.Enabled = True
            Label69.Enabled = True
            Label70.Enabled = True
            Label71.Enabled = True
            Label72.Enabled = True

            Label73.Enabled = True

            Label75.Enabled = True
            Label75.BackColor = Color.FromArgb(255, 255, 192)

            Label76.Enabled = True
            Label76.BackColor = Color.White
            ' Formula labels １ and ２ are re-enabled here, undoing the zero-area branch, which
            ' disables only these two formula labels.
            Label算定方法１.Enabled = True
            Label算定方法２.Enabled = True

            ' Colours used below: white marks an editable entry, light yellow (255,255,192) marks
            ' the computed reference label beside it, and the system control colour marks a field
            ' not used at this storey count. Light cyan, set later, marks an entry that differs
            ' from its computed value.
            If Kaidate = 0 Then
                ' For one storey only Label83 is enabled; Label119 and Label120 are disabled.
                Label83.Enabled = True
                Label119.Enabled = False
                Label120.Enabled = False

                ' With one storey, only floor 1's floor area, attic and porch are editable.
                Numeric１階床面積.Enabled = True
                LabelＤＦ１階床面積.Enabled = True
                Numeric２階床面積.Enabled = False
                LabelＤＦ２階床面積.Enabled = False
                Numeric３階床面積.Enabled = False
                LabelＤＦ３階床面積.Enabled = False
                ' White marks the floor-1 entry as editable. Floors 2 and 3 get the control
                ' colour, but their values and text are not touched in this branch.
                Numeric１階床面積.BackColor = Color.White
                LabelＤＦ１階床面積.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric３階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)

                Numeric１階小屋裏.Enabled = True
                LabelＤＦ１階小屋裏.Enabled = True
                Numeric２階小屋裏.Enabled = False
                LabelＤＦ２階小屋裏.Enabled = False
                Numeric３階小屋裏.Enabled = False
                LabelＤＦ３階小屋裏.Enabled = False
                Numeric１階小屋裏.BackColor = Color.White
                LabelＤＦ１階小屋裏.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric３階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' Balcony and overhang fields are off for a single storey; they take part from two
                ' storeys up.
                Numeric１階ＢＡＬ.Enabled = False
                LabelＤＦ１階ＢＡＬ.Enabled = False
                Numeric２階ＢＡＬ.Enabled = False
                LabelＤＦ２階ＢＡＬ.Enabled = False
                Numeric１階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ１階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric２階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)

                Numeric１階ＯＨ.Enabled = False
                LabelＤＦ１階ＯＨ.Enabled = False
                Numeric２階ＯＨ.Enabled = False
                LabelＤＦ２階ＯＨ.Enabled = False
                Numeric１階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ１階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric２階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' The porch field exists only on floor 1 and is enabled for every storey count.
                Numeric１階ポーチ.Enabled = True
                LabelＤＦ１階ポーチ.Enabled = True
                Numeric１階ポーチ.BackColor = Color.White
                LabelＤＦ１階ポーチ.BackColor = Color.FromArgb(255, 255, 192)
                ' The void fields on floors 2 and 3 are off for one storey. Floor 1 has no void
                ' field in this routine.
                Numeric２階吹抜.Enabled = False
                LabelＤＦ２階吹抜.Enabled = False
                Numeric３階吹抜.Enabled = False
                LabelＤＦ３階吹抜.Enabled = False
                Numeric２階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric３階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' Unconsidered-area fields exist only for floors 2 and 3. Both are off for one
                ' storey, matching the single formula text chosen above for Kaidate 0.
                Numeric２階考無床.Enabled = False
                LabelＤＦ２階考無床.Enabled = False
                Numeric３階考無床.Enabled = False
                LabelＤＦ３階考無床.Enabled = False
                Numeric２階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric３階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' The substitution fields are disabled again, repeating the step after jump0, and
                ' greyed. The one-storey applied total computed below has no substitution term.
                Numeric１階考無置換床.Enabled = False
                LabelＤＦ１階考無置換床.Enabled = False
                Numeric２階考無置換床.Enabled = False
                LabelＤＦ２階考無置換床.Enabled = False
                Numeric１階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ１階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' Only floor 1's result label and its reference label are enabled and coloured.
                ' Floors 2 and 3 are greyed.
                Label１階申請床.Enabled = True
                LabelＤＦ１階申請床.Enabled = True
                Label２階申請床.Enabled = False
                LabelＤＦ２階申請床.Enabled = False
                Label３階申請床.Enabled = False
                LabelＤＦ３階申請床.Enabled = False
                Label１階申請床.BackColor = Color.White
                LabelＤＦ１階申請床.BackColor = Color.FromArgb(255, 255, 192)
                Label２階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)
                Label３階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' The enclosing Else already rules out zero; this test also skips a negative
                ' total. In that case the floor-1 fields stay enabled but are not refreshed.
                If SumYukaMenseki(1) > 0 Then
                    ' Adding 0.9 hundredths before Fix raises the floor area to the next 0.01 only
                    ' when the part below 0.01 is at least 0.001. For example, 85.3712 gives
                    ' 8537.12 + 0.9 = 8538.02, so 85.38. But 85.3705 gives 8537.95, so it stays
                    ' 85.37.
                    YukaSyuseiTani(1) = Fix((SumYukaMensekiB(1) * 100 + 0.9)) / 100 '0.01未満を切り上げ
                    ' Deductions are truncated instead: 12.3456 becomes 1234.56, then 1234, so
                    ' 12.34. The attic value adds both attic totals, matching the attic terms
                    ' subtracted in SumSinseiMenseki.
                    KoyaTani(1) = Fix((SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)) * 100) / 100 '0.01未満を切り捨て
                    ' Porch example: 1.5099 gives 150.99, which Fix truncates to 150, so
                    ' PochTani(1) = 1.50. Unlike the floor area, no 0.9 is added before
                    ' truncation.
                    PochTani(1) = Fix(SumPochMenseki(1) * 100) / 100 '0.01未満を切り捨て

                    ' A stored manual value is pulled back into the ±0.04 window around the
                    ' rounded value. With 85.38 computed, 85.50 becomes 85.42 and 85.30 becomes
                    ' 85.34. A computed value of zero or less forces the manual one to 0.
                    If YukaSyuseiTani(1) > 0 Then
                        ' Both bounds are tested in turn. With a computed 85.38, a manual 85.40
                        ' lies inside the window and is kept unchanged.
                        If TyokuYukaMenseki(1) > YukaSyuseiTani(1) + 0.04 Then
                            TyokuYukaMenseki(1) = YukaSyuseiTani(1) + 0.04
                        End If
                        If TyokuYukaMenseki(1) < YukaSyuseiTani(1) - 0.04 Then
                            TyokuYukaMenseki(1) = YukaSyuseiTani(1) - 0.04
                        End If
                    Else
                        TyokuYukaMenseki(1) = 0
                    End If

                    ' The attic window works the same way. With KoyaTani 3.24, a manual 3.30 is
                    ' lowered to 3.28 and a manual 3.18 is raised to 3.20.
                    If KoyaTani(1) > 0 Then
                        If TyokuKoyaMenseki(1) > KoyaTani(1) + 0.04 Then
                            TyokuKoyaMenseki(1) = KoyaTani(1) + 0.04
                        End If
                        If TyokuKoyaMenseki(1) < KoyaTani(1) - 0.04 Then
                            TyokuKoyaMenseki(1) = KoyaTani(1) - 0.04
                        End If
                    Else
                        ' A zero or negative attic total wipes any manual attic value, even when
                        ' manual entry is on.
                        TyokuKoyaMenseki(1) = 0
                    End If


                    ' With PochTani 1.50, a manual porch value of 1.60 becomes 1.54, and 1.40
                    ' becomes 1.46.
                    If PochTani(1) > 0 Then
                        If TyokuPochMenseki(1) > PochTani(1) + 0.04 Then
                            TyokuPochMenseki(1) = PochTani(1) + 0.04
                        End If
                        If TyokuPochMenseki(1) < PochTani(1) - 0.04 Then
                            TyokuPochMenseki(1) = PochTani(1) - 0.04
                        End If
                    Else
                        TyokuPochMenseki(1) = 0
                    End If

                    ' With TyokuYukaMensekiChk False, every manual value is overwritten by its
                    ' computed value, so the clamping above only matters when manual entry is on.
                    ' With it on, the kept values stay, and any field that differs from its
                    ' computed value, even by 0.01, turns light cyan.
                    If TyokuYukaMensekiChk = False Then
                        TyokuYukaMenseki(1) = YukaSyuseiTani(1)
                        TyokuKoyaMenseki(1) = KoyaTani(1)
                        TyokuPochMenseki(1) = PochTani(1)
                    Else
                        ' The test compares the clamped value. A manual value pulled back to the
                        ' window edge, such as 85.42 against 85.38, is therefore still marked
                        ' light cyan.
                        If TyokuYukaMenseki(1) <> YukaSyuseiTani(1) Then
                            Numeric１階床面積.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuKoyaMenseki(1) <> KoyaTani(1) Then
                            Numeric１階小屋裏.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuPochMenseki(1) <> PochTani(1) Then
                            Numeric１階ポーチ.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                    End If

                    ' The one-storey applied area is floor area minus attic and porch, using
                    ' adjusted values. For example, 85.38 − 3.24 − 1.50 = 80.64.
                    TyokuSinseiMenseki(1) = TyokuYukaMenseki(1) - TyokuKoyaMenseki(1) - _
                        TyokuPochMenseki(1)


                    ' The one-storey formula has no balcony or overhang term, and those fields are
                    ' disabled above. The stored manual values are zeroed so nothing from an
                    ' earlier storey count remains in them.
                    TyokuBalMenseki(1) = 0
                    TyokuOHMenseki(1) = 0

                    ' Minimum goes to 0 before the new window is set. The Value is written only
                    ' after both Minimum and Maximum, because NumericUpDown throws when Value is
                    ' set outside Minimum..Maximum.
                    Numeric１階床面積.Minimum = 0
                    Numeric１階小屋裏.Minimum = 0
                    Numeric１階ポーチ.Minimum = 0

                    ' A component whose computed value is zero has nothing to adjust, so its field
                    ' is disabled. Its window still becomes −0.04..0.04, which holds the 0 written
                    ' into it below.
                    If YukaSyuseiTani(1) > 0 Then

                    Else
                        ' Disabling does not skip the Minimum, Maximum and Value writes below,
                        ' which still run for this field.
                        Numeric１階床面積.Enabled = False
                    End If

                    If KoyaTani(1) > 0 Then

                    Else
                        Numeric１階小屋裏.Enabled = False
                    End If

                    If PochTani(1) > 0 Then

                    Else
                        Numeric１階ポーチ.Enabled = False
                    End If

                    ' With YukaSyuseiTani(1) = 85.38 the window becomes 85.34..85.42. The
                    ' TyokuYukaMenseki value written next was clamped into that same window above,
                    ' or set equal to its centre.
                    Numeric１階床面積.Minimum = YukaSyuseiTani(1) - 0.04
                    Numeric１階小屋裏.Minimum = KoyaTani(1) - 0.04
                    Numeric１階ポーチ.Minimum = PochTani(1) - 0.04

                    Numeric１階床面積.Maximum = YukaSyuseiTani(1) + 0.04
                    Numeric１階小屋裏.Maximum = KoyaTani(1) + 0.04
                    Numeric１階ポーチ.Maximum = PochTani(1) + 0.04

                    ' Each Value is the clamped or reset Tyoku value. With manual entry off it
                    ' equals the window centre; with it on it lies on or inside the window edges.
                    Numeric１階床面積.Value = TyokuYukaMenseki(1)
                    Numeric１階小屋裏.Value = TyokuKoyaMenseki(1)
                    Numeric１階ポーチ.Value = TyokuPochMenseki(1)

                    ' The result is shown to two places from the adjusted values. The reference
                    ' label below shows the unrounded total to four places.
                    Label１階申請床.Text = Format(TyokuSinseiMenseki(1), "0.00")

                    ' The reference labels show the unrounded totals to four places beside the
                    ' rounded entries.
                    LabelＤＦ１階床面積.Text = Format(SumYukaMensekiB(1), "0.0000")
                    ' The attic reference adds both attic totals, as KoyaTani did before
                    ' truncating. The four-place figure and the two-place entry therefore describe
                    ' the same quantity.
                    LabelＤＦ１階小屋裏.Text = Format(SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1), "0.0000")
                    LabelＤＦ１階ポーチ.Text = Format(SumPochMenseki(1), "0.0000")
                    ' This reference shows SumSinseiMenseki(1) from the formula at the top of the
                    ' routine, chosen by YukamensekiKoryoChk. It is not derived from the rounded
                    ' entries above it.
                    LabelＤＦ１階申請床.Text = Format(SumSinseiMenseki(1), "0.0000")

                End If

            ElseIf Kaidate = 1 Then
                ' With two storeys, floor 1 gains balcony, overhang and substitution fields. Floor
                ' 2 has floor area, attic, void and unconsidered area.
                Label83.Enabled = True
                Label119.Enabled = True
                Label120.Enabled = False

                ' Floors 1 and 2 are editable and floor 3 is greyed. Floor 3's values and text are
                ' left as they were.
                Numeric１階床面積.Enabled = True
                LabelＤＦ１階床面積.Enabled = True
                Numeric２階床面積.Enabled = True
                LabelＤＦ２階床面積.Enabled = True
                Numeric３階床面積.Enabled = False
                LabelＤＦ３階床面積.Enabled = False
                Numeric１階床面積.BackColor = Color.White
                LabelＤＦ１階床面積.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階床面積.BackColor = Color.White
                LabelＤＦ２階床面積.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)

                Numeric１階小屋裏.Enabled = True
                LabelＤＦ１階小屋裏.Enabled = True
                Numeric２階小屋裏.Enabled = True
                LabelＤＦ２階小屋裏.Enabled = True
                Numeric３階小屋裏.Enabled = False
                LabelＤＦ３階小屋裏.Enabled = False
                Numeric１階小屋裏.BackColor = Color.White
                LabelＤＦ１階小屋裏.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階小屋裏.BackColor = Color.White
                LabelＤＦ２階小屋裏.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' For two storeys, balcony and overhang are editable on floor 1 only. Floor 2's
                ' balcony and overhang fields are greyed.
                Numeric１階ＢＡＬ.Enabled = True
                LabelＤＦ１階ＢＡＬ.Enabled = True
                Numeric２階ＢＡＬ.Enabled = False
                LabelＤＦ２階ＢＡＬ.Enabled = False
                Numeric１階ＢＡＬ.BackColor = Color.White
                LabelＤＦ１階ＢＡＬ.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)

                Numeric１階ＯＨ.Enabled = True
                LabelＤＦ１階ＯＨ.Enabled = True
                Numeric２階ＯＨ.Enabled = False
                LabelＤＦ２階ＯＨ.Enabled = False
                Numeric１階ＯＨ.BackColor = Color.White
                LabelＤＦ１階ＯＨ.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' The porch stays on floor 1, and the void becomes editable on floor 2 only.
                Numeric１階ポーチ.Enabled = True
                LabelＤＦ１階ポーチ.Enabled = True
                Numeric１階ポーチ.BackColor = Color.White
                LabelＤＦ１階ポーチ.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階吹抜.Enabled = True
                LabelＤＦ２階吹抜.Enabled = True
                Numeric３階吹抜.Enabled = False
                LabelＤＦ３階吹抜.Enabled = False
                Numeric２階吹抜.BackColor = Color.White
                LabelＤＦ２階吹抜.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' Only floor 2's unconsidered-area field is editable, since no floor 3 exists at
                ' this storey count.
                Numeric２階考無床.Enabled = True
                LabelＤＦ２階考無床.Enabled = True
                Numeric３階考無床.Enabled = False
                LabelＤＦ３階考無床.Enabled = False
                Numeric２階考無床.BackColor = Color.White
                LabelＤＦ２階考無床.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' With two storeys, only floor 1 can receive a substitution area, because the
                ' floor-2 total has no substitution term.
                Numeric１階考無置換床.Enabled = True
                LabelＤＦ１階考無置換床.Enabled = True
                Numeric２階考無置換床.Enabled = False
                LabelＤＦ２階考無置換床.Enabled = False
                Numeric１階考無置換床.BackColor = Color.White
                LabelＤＦ１階考無置換床.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)


                Label１階申請床.Enabled = True
                LabelＤＦ１階申請床.Enabled = True
                Label２階申請床.Enabled = True
                LabelＤＦ２階申請床.Enabled = True
                Label３階申請床.Enabled = False
                LabelＤＦ３階申請床.Enabled = False
                Label１階申請床.BackColor = Color.White
                LabelＤＦ１階申請床.BackColor = Color.FromArgb(255, 255, 192)
                Label２階申請床.BackColor = Color.White
                LabelＤＦ２階申請床.BackColor = Color.FromArgb(255, 255, 192)
                Label３階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' For two storeys, floor 1 uses the same rounding and clamp as for one storey,
                ' plus balcony, overhang and the substitution area.
                If SumYukaMenseki(1) > 0 Then
                    ' For example, a floor-1 total of 70.0012 gives 7000.12 + 0.9 = 7001.02, so
                    ' YukaSyuseiTani(1) = 70.01. A total of exactly 70.0000 gives 7000.9,
                    ' truncated to 7000, so it stays 70.00.
                    YukaSyuseiTani(1) = Fix((SumYukaMensekiB(1) * 100 + 0.9)) / 100 '0.01未満を切り上げ
                    KoyaTani(1) = Fix((SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)) * 100) / 100 '0.01未満を切り捨て
                    ' Balcony example: 4.9999 gives 499.99, truncated to 499, so BalTani(1) =
                    ' 4.99.
                    BalTani(1) = Fix(SumBalMenseki(1) * 100) / 100 '0.01未満を切り捨て
                    ' Overhang example: 1.2345 gives 123.45, truncated to 123, so OHTani(1) =
                    ' 1.23.
                    OHTani(1) = Fix(SumOHMenseki(1) * 100) / 100 '0.01未満を切り捨て
                    PochTani(1) = Fix(SumPochMenseki(1) * 100) / 100 '0.01未満を切り捨て
                    ' The substitution area is added to floor 1, yet it is truncated like the
                    ' deductions. For example, 2.5678 becomes 2.56.
                    KoryoHoseiTani(1) = Fix(SumKoryoHoseiMenseki(1) * 100) / 100 '0.01未満を切り捨て

                    If YukaSyuseiTani(1) > 0 Then
                        If TyokuYukaMenseki(1) > YukaSyuseiTani(1) + 0.04 Then
                            TyokuYukaMenseki(1) = YukaSyuseiTani(1) + 0.04
                        End If
                        If TyokuYukaMenseki(1) < YukaSyuseiTani(1) - 0.04 Then
                            TyokuYukaMenseki(1) = YukaSyuseiTani(1) - 0.04
                        End If
                    Else
                        TyokuYukaMenseki(1) = 0
                    End If

                    If KoyaTani(1) > 0 Then
                        If TyokuKoyaMenseki(1) > KoyaTani(1) + 0.04 Then
                            TyokuKoyaMenseki(1) = KoyaTani(1) + 0.04
                        End If
                        If TyokuKoyaMenseki(1) < KoyaTani(1) - 0.04 Then
                            TyokuKoyaMenseki(1) = KoyaTani(1) - 0.04
                        End If
                    Else
                        TyokuKoyaMenseki(1) = 0
                    End If


                    ' With BalTani(1) = 4.99, a manual balcony of 5.10 is pulled down to 5.03, and
                    ' 4.80 is raised to 4.95.
                    If BalTani(1) > 0 Then
                        If TyokuBalMenseki(1) > BalTani(1) + 0.04 Then
                            TyokuBalMenseki(1) = BalTani(1) + 0.04
                        End If
                        If TyokuBalMenseki(1) < BalTani(1) - 0.04 Then
                            TyokuBalMenseki(1) = BalTani(1) - 0.04
                        End If
                    Else
                        TyokuBalMenseki(1) = 0
                    End If


                    ' With OHTani(1) = 1.23, the overhang window is 1.19..1.27. A manual 1.30
                    ' becomes 1.27.
                    If OHTani(1) > 0 Then
                        If TyokuOHMenseki(1) > OHTani(1) + 0.04 Then
                            TyokuOHMenseki(1) = OHTani(1) + 0.04
                        End If
                        If TyokuOHMenseki(1) < OHTani(1) - 0.04 Then
                            TyokuOHMenseki(1) = OHTani(1) - 0.04
                        End If
                    Else
                        TyokuOHMenseki(1) = 0
                    End If


                    If PochTani(1) > 0 Then
                        If TyokuPochMenseki(1) > PochTani(1) + 0.04 Then
                            TyokuPochMenseki(1) = PochTani(1) + 0.04
                        End If
                        If TyokuPochMenseki(1) < PochTani(1) - 0.04 Then
                            TyokuPochMenseki(1) = PochTani(1) - 0.04
                        End If
                    Else
                        TyokuPochMenseki(1) = 0
                    End If


                    ' The substitution value is clamped here in both modes. Only the outer-line
                    ' block below resets it to the computed value, highlights it or writes it to
                    ' its field.
                    If KoryoHoseiTani(1) > 0 Then
                        If TyokuKoryoHoseiMenseki(1) > KoryoHoseiTani(1) + 0.04 Then
                            TyokuKoryoHoseiMenseki(1) = KoryoHoseiTani(1) + 0.04
                        End If
                        If TyokuKoryoHoseiMenseki(1) < KoryoHoseiTani(1) - 0.04 Then
                            TyokuKoryoHoseiMenseki(1) = KoryoHoseiTani(1) - 0.04
                        End If
                    Else
                        TyokuKoryoHoseiMenseki(1) = 0
                    End If

                    ' This is the same reset-or-highlight step as for one storey. The substitution
                    ' value is handled separately below, and only in outer-line mode.
                    If TyokuYukaMensekiChk = False Then
                        TyokuYukaMenseki(1) = YukaSyuseiTani(1)
                        TyokuKoyaMenseki(1) = KoyaTani(1)
                        TyokuBalMenseki(1) = BalTani(1)
                        TyokuOHMenseki(1) = OHTani(1)
                        TyokuPochMenseki(1) = PochTani(1)
                    Else
                        If TyokuYukaMenseki(1) <> YukaSyuseiTani(1) Then
                            Numeric１階床面積.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuKoyaMenseki(1) <> KoyaTani(1) Then
                            Numeric１階小屋裏.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        ' Balcony and overhang can be highlighted only from two storeys up, since
                        ' the one-storey branch disables these fields and zeroes their manual
                        ' values.
                        If TyokuBalMenseki(1) <> BalTani(1) Then
                            Numeric１階ＢＡＬ.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuOHMenseki(1) <> OHTani(1) Then
                            Numeric１階ＯＨ.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuPochMenseki(1) <> PochTani(1) Then
                            Numeric１階ポーチ.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                    End If
                    'YukamensekiKoryoChk・・・true:外面線で仮計算、false:側壁線で仮計算
                    If YukamensekiKoryoChk = True Then
                        '2015.1.31
                        '外面線に変更
                        If KoryoHoseiTani(1) > 0 Then
                        Else

                            ' With no substitution area the field is disabled. This happens
                            ' whether or not the field is visible.
                            Numeric１階考無置換床.Enabled = False
                        End If
                        ' The window is set before Value so that NumericUpDown accepts the clamped
                        ' value. Unlike the other fields, Minimum is not first reset to 0 here.
                        Numeric１階考無置換床.Minimum = KoryoHoseiTani(1) - 0.04
                        Numeric１階考無置換床.Maximum = KoryoHoseiTani(1) + 0.04

                        ' With manual entry off, the substitution value follows the computed one.
                        ' The highlight test below can therefore only fire for a kept manual
                        ' value.
                        If TyokuYukaMensekiChk = False Then
                            TyokuKoryoHoseiMenseki(1) = KoryoHoseiTani(1)
                        End If
                        If TyokuKoryoHoseiMenseki(1) <> KoryoHoseiTani(1) Then
                            Numeric１階考無置換床.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        ' The substitution field gets its Value here, right after its own window
                        ' is set. The other floor-1 fields are windowed and written further down.
                        Numeric１階考無置換床.Value = TyokuKoryoHoseiMenseki(1)
                        ' The reference shows the unrounded substitution total. With
                        ' SumKoryoHoseiMenseki(1) = 2.5678 it reads 2.5678 beside an entry of
                        ' 2.56.
                        LabelＤＦ１階考無置換床.Text = Format(SumKoryoHoseiMenseki(1), "0.0000")
                        ' The outer-line total for floor 1 is floor area − balcony − attic −
                        ' overhang − porch + substitution, all using adjusted values.
                        TyokuSinseiMenseki(1) = TyokuYukaMenseki(1) - TyokuBalMenseki(1) - _
                TyokuKoyaMenseki(1) - TyokuOHMenseki(1) - _
                TyokuPochMenseki(1) + TyokuKoryoHoseiMenseki(1)

                    Else
                        '外面線に変更以前
                        TyokuSinseiMenseki(1) = TyokuYukaMenseki(1) - TyokuBalMenseki(1) - _
              TyokuKoyaMenseki(1) - TyokuOHMenseki(1) - _
              TyokuPochMenseki(1)

                    End If

                    ' Minimum drops to 0 for the five floor-1 fields that share the window step
                    ' below. The substitution field is left out because its window was set above.
                    Numeric１階床面積.Minimum = 0
                    Numeric１階小屋裏.Minimum = 0
                    Numeric１階ＢＡＬ.Minimum = 0
                    Numeric１階ＯＨ.Minimum = 0
                    Numeric１階ポーチ.Minimum = 0

                    ' Each component whose computed value is zero is disabled. From two storeys
                    ' up, balcony and overhang join the list used for one storey.
                    If YukaSyuseiTani(1) > 0 Then

                    Else
                        Numeric１階床面積.Enabled = False
                    End If

                    If KoyaTani(1) > 0 Then

                    Else
                        Numeric１階小屋裏.Enabled = False
                    End If

                    If BalTani(1) > 0 Then

                    Else
                        Numeric１階ＢＡＬ.Enabled = False
                    End If

                    If OHTani(1) > 0 Then

                    Else
                        Numeric１階ＯＨ.Enabled = False
                    End If

                    If PochTani(1) > 0 Then

                    Else
                        Numeric１階ポーチ.Enabled = False
                    End If

                    ' With BalTani(1) = 4.99 the balcony window becomes 4.95..5.03. With OHTani(1)
                    ' = 0 the overhang window becomes −0.04..0.04, around the zero value written
                    ' below.
                    Numeric１階床面積.Minimum = YukaSyuseiTani(1) - 0.04
                    Numeric１階小屋裏.Minimum = KoyaTani(1) - 0.04
                    Numeric１階ＢＡＬ.Minimum = BalTani(1) - 0.04
                    Numeric１階ＯＨ.Minimum = OHTani(1) - 0.04
                    Numeric１階ポーチ.Minimum = PochTani(1) - 0.04

                    Numeric１階床面積.Maximum = YukaSyuseiTani(1) + 0.04
                    Numeric１階小屋裏.Maximum = KoyaTani(1) + 0.04
                    Numeric１階ＢＡＬ.Maximum = BalTani(1) + 0.04
                    Numeric１階ＯＨ.Maximum = OHTani(1) + 0.04
                    Numeric１階ポーチ.Maximum = PochTani(1) + 0.04

                    Numeric１階床面積.Value = TyokuYukaMenseki(1)
                    Numeric１階小屋裏.Value = TyokuKoyaMenseki(1)
                    Numeric１階ＢＡＬ.Value = TyokuBalMenseki(1)
                    Numeric１階ＯＨ.Value = TyokuOHMenseki(1)
                    Numeric１階ポーチ.Value = TyokuPochMenseki(1)


                    ' The two-place result follows the chosen mode. With 85.38 − 4.99 − 3.24 −
                    ' 1.23 − 1.50 + 2.56, outer-line mode shows 76.98. Side-wall mode has no 2.56
                    ' term and shows 74.42.
                    Label１階申請床.Text = Format(TyokuSinseiMenseki(1), "0.00")

                    LabelＤＦ１階床面積.Text = Format(SumYukaMensekiB(1), "0.0000")
                    LabelＤＦ１階小屋裏.Text = Format(SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1), "0.0000")

                    LabelＤＦ１階ＢＡＬ.Text = Format(SumBalMenseki(1), "0.0000")
                    LabelＤＦ１階ＯＨ.Text = Format(SumOHMenseki(1), "0.0000")
                    LabelＤＦ１階ポーチ.Text = Format(SumPochMenseki(1), "0.0000")
                    ' As for one storey, this four-place figure comes from the unrounded formula
                    ' at the top, so it can differ in the hundredths from the two-place result
                    ' above it.
                    LabelＤＦ１階申請床.Text = Format(SumSinseiMenseki(1), "0.0000")


                End If


                ' Floor 2 is refreshed only when it has drawn area. Otherwise its fields stay
                ' enabled with their previous range and value.
                If SumYukaMenseki(2) > 0 Then


                    ' Floor 2 uses the same rounding as floor 1: the floor area is rounded up and
                    ' each deduction truncated.
                    YukaSyuseiTani(2) = Fix((SumYukaMensekiB(2) * 100 + 0.9)) / 100 '0.01未満を切り上げ
                    ' Floor-2 attic example: 2.1 plus 0.456 is 2.556, which gives 255.6, truncated
                    ' to 255, so KoyaTani(2) = 2.55.
                    KoyaTani(2) = Fix((SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2)) * 100) / 100 '0.01未満を切り捨て
                    ' Void example: SumHukiMenseki(2) = 4.0049 gives 400.49, so HukiTani(2) =
                    ' 4.00.
                    HukiTani(2) = Fix(SumHukiMenseki(2) * 100) / 100 '0.01未満を切り捨て
                    ' KoryoTani(2) is truncated from SumKoryoMenseki(2), the same total that the
                    ' two-storey formula label multiplies by (1 − JisinRyoku(2)/JisinRyoku(1)).
                    KoryoTani(2) = Fix(SumKoryoMenseki(2) * 100) / 100 '0.01未満を切り捨て

                    If YukaSyuseiTani(2) > 0 Then
                        If TyokuYukaMenseki(2) > YukaSyuseiTani(2) + 0.04 Then
                            TyokuYukaMenseki(2) = YukaSyuseiTani(2) + 0.04
                        End If
                        If TyokuYukaMenseki(2) < YukaSyuseiTani(2) - 0.04 Then
                            TyokuYukaMenseki(2) = YukaSyuseiTani(2) - 0.04
                        End If
                    Else
                        TyokuYukaMenseki(2) = 0
                    End If

                    If KoyaTani(2) > 0 Then
                        If TyokuKoyaMenseki(2) > KoyaTani(2) + 0.04 Then
                            TyokuKoyaMenseki(2) = KoyaTani(2) + 0.04
                        End If
                        If TyokuKoyaMenseki(2) < KoyaTani(2) - 0.04 Then
                            TyokuKoyaMenseki(2) = KoyaTani(2) - 0.04
                        End If
                    Else
                        TyokuKoyaMenseki(2) = 0
                    End If

                    ' With HukiTani(2) = 4.00, a manual void of 3.90 becomes 3.96, and 4.10
                    ' becomes 4.04.
                    If HukiTani(2) > 0 Then
                        If TyokuHukiMenseki(2) > HukiTani(2) + 0.04 Then
                            TyokuHukiMenseki(2) = HukiTani(2) + 0.04
                        End If
                        If TyokuHukiMenseki(2) < HukiTani(2) - 0.04 Then
                            TyokuHukiMenseki(2) = HukiTani(2) - 0.04
                        End If
                    Else
                        TyokuHukiMenseki(2) = 0
                    End If


                    ' A zero unconsidered area forces the manual value to 0. Further down, the
                    ' same zero disables Numeric２階考無床.
                    If KoryoTani(2) > 0 Then
                        If TyokuKoryoMenseki(2) > KoryoTani(2) + 0.04 Then
                            TyokuKoryoMenseki(2) = KoryoTani(2) + 0.04
                        End If
                        If TyokuKoryoMenseki(2) < KoryoTani(2) - 0.04 Then
                            TyokuKoryoMenseki(2) = KoryoTani(2) - 0.04
                        End If
                    Else
                        TyokuKoryoMenseki(2) = 0
                    End If


                    ' With manual entry off, the floor-2 values follow the computed ones;
                    ' otherwise differing fields turn light cyan.
                    If TyokuYukaMensekiChk = False Then
                        TyokuYukaMenseki(2) = YukaSyuseiTani(2)
                        TyokuKoyaMenseki(2) = KoyaTani(2)
                        TyokuHukiMenseki(2) = HukiTani(2)
                        TyokuKoryoMenseki(2) = KoryoTani(2)
                    Else
                        If TyokuYukaMenseki(2) <> YukaSyuseiTani(2) Then
                            Numeric２階床面積.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuKoyaMenseki(2) <> KoyaTani(2) Then
                            Numeric２階小屋裏.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuHukiMenseki(2) <> HukiTani(2) Then
                            Numeric２階吹抜.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuKoryoMenseki(2) <> KoryoTani(2) Then
                            Numeric２階考無床.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                    End If
                    'YukamensekiKoryoChk・・・true:外面線で仮計算、false:側壁線で仮計算
                    If YukamensekiKoryoChk = True Then
                        ' In two-storey outer-line mode, floor 2 subtracts its unconsidered area
                        ' but receives no substitution area.
                        TyokuSinseiMenseki(2) = TyokuYukaMenseki(2) - TyokuKoryoMenseki(2) - _
                            TyokuBalMenseki(2) - TyokuKoyaMenseki(2) - _
                          TyokuOHMenseki(2) - TyokuHukiMenseki(2)

                    Else
                        ' Side-wall example: 60.01 − 2.55 − 4.00 = 53.46 when the balcony and
                        ' overhang terms are zero.
                        TyokuSinseiMenseki(2) = TyokuYukaMenseki(2) - TyokuBalMenseki(2) - _
                            TyokuKoyaMenseki(2) - TyokuOHMenseki(2) - _
                          TyokuHukiMenseki(2)

                    End If

                    ' Only the four floor-2 fields used for two storeys get their range reset. The
                    ' floor-2 balcony and overhang fields are not written in this branch.
                    Numeric２階床面積.Minimum = 0
                    Numeric２階小屋裏.Minimum = 0
                    Numeric２階吹抜.Minimum = 0
                    Numeric２階考無床.Minimum = 0

                    If YukaSyuseiTani(2) > 0 Then

                    Else
                        Numeric２階床面積.Enabled = False
                    End If

                    If KoyaTani(2) > 0 Then

                    Else
                        Numeric２階小屋裏.Enabled = False
                    End If

                    If HukiTani(2) > 0 Then

                    Else
                        Numeric２階吹抜.Enabled = False
                    End If

                    If KoryoTani(2) > 0 Then

                    Else
                        Numeric２階考無床.Enabled = False
                    End If


                    ' For floor 2, the window is set before Value, as for floor 1.
                    Numeric２階床面積.Minimum = YukaSyuseiTani(2) - 0.04
                    ' With KoyaTani(2) = 2.55 the attic window is 2.51..2.59.
                    Numeric２階小屋裏.Minimum = KoyaTani(2) - 0.04
                    Numeric２階吹抜.Minimum = HukiTani(2) - 0.04
                    Numeric２階考無床.Minimum = KoryoTani(2) - 0.04

                    Numeric２階床面積.Maximum = YukaSyuseiTani(2) + 0.04
                    Numeric２階小屋裏.Maximum = KoyaTani(2) + 0.04
                    Numeric２階吹抜.Maximum = HukiTani(2) + 0.04
                    Numeric２階考無床.Maximum = KoryoTani(2) + 0.04

                    Numeric２階床面積.Value = TyokuYukaMenseki(2)
                    Numeric２階小屋裏.Value = TyokuKoyaMenseki(2)
                    Numeric２階吹抜.Value = TyokuHukiMenseki(2)
                    Numeric２階考無床.Value = TyokuKoryoMenseki(2)


                    ' The floor-2 result uses adjusted values to two places; its reference label
                    ' shows the unrounded total.
                    Label２階申請床.Text = Format(TyokuSinseiMenseki(2), "0.00")

                    LabelＤＦ２階床面積.Text = Format(SumYukaMensekiB(2), "0.0000")
                    LabelＤＦ２階小屋裏.Text = Format(SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2), "0.0000")
                    LabelＤＦ２階吹抜.Text = Format(SumHukiMenseki(2), "0.0000")
                    ' The reference shows SumKoryoMenseki(2) to four places, for example 12.5000,
                    ' beside the truncated entry 12.50.
                    LabelＤＦ２階考無床.Text = Format(SumKoryoMenseki(2), "0.0000")
                    LabelＤＦ２階申請床.Text = Format(SumSinseiMenseki(2), "0.0000")


                End If

            ElseIf Kaidate = 2 Then
                ' With three storeys, every field on every floor is enabled first. A field is
                ' disabled again further down when its computed value is zero.
                Label83.Enabled = True
                Label119.Enabled = True
                Label120.Enabled = True

                Numeric１階床面積.Enabled = True
                LabelＤＦ１階床面積.Enabled = True
                Numeric２階床面積.Enabled = True
                LabelＤＦ２階床面積.Enabled = True
                Numeric３階床面積.Enabled = True
                LabelＤＦ３階床面積.Enabled = True

                Numeric１階床面積.BackColor = Color.White
                LabelＤＦ１階床面積.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階床面積.BackColor = Color.White
                LabelＤＦ２階床面積.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階床面積.BackColor = Color.White
                LabelＤＦ３階床面積.BackColor = Color.FromArgb(255, 255, 192)

                Numeric１階小屋裏.Enabled = True
                LabelＤＦ１階小屋裏.Enabled = True
                Numeric２階小屋裏.Enabled = True
                LabelＤＦ２階小屋裏.Enabled = True
                Numeric３階小屋裏.Enabled = True
                LabelＤＦ３階小屋裏.Enabled = True

                Numeric１階小屋裏.BackColor = Color.White
                LabelＤＦ１階小屋裏.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階小屋裏.BackColor = Color.White
                LabelＤＦ２階小屋裏.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階小屋裏.BackColor = Color.White
                LabelＤＦ３階小屋裏.BackColor = Color.FromArgb(255, 255, 192)

                ' The floor-2 overhang and balcony fields are enabled only for three storeys.
                ' Floor 3 has no such fields.
                Numeric１階ＯＨ.Enabled = True
                LabelＤＦ１階ＯＨ.Enabled = True
                Numeric２階ＯＨ.Enabled = True
                LabelＤＦ２階ＯＨ.Enabled = True

                Numeric１階ＯＨ.BackColor = Color.White
                LabelＤＦ１階ＯＨ.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階ＯＨ.BackColor = Color.White
                LabelＤＦ２階ＯＨ.BackColor = Color.FromArgb(255, 255, 192)

                Numeric１階ＢＡＬ.Enabled = True
                LabelＤＦ１階ＢＡＬ.Enabled = True
                Numeric２階ＢＡＬ.Enabled = True
                LabelＤＦ２階ＢＡＬ.Enabled = True

                Numeric１階ＢＡＬ.BackColor = Color.White
                LabelＤＦ１階ＢＡＬ.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階ＢＡＬ.BackColor = Color.White
                LabelＤＦ２階ＢＡＬ.BackColor = Color.FromArgb(255, 255, 192)

                Numeric１階ポーチ.Enabled = True
                LabelＤＦ１階ポーチ.Enabled = True
                Numeric１階ポーチ.BackColor = Color.White
                LabelＤＦ１階ポーチ.BackColor = Color.FromArgb(255, 255, 192)
                ' For three storeys the void is editable on both upper floors.
                Numeric２階吹抜.Enabled = True
                LabelＤＦ２階吹抜.Enabled = True
                Numeric３階吹抜.Enabled = True
                LabelＤＦ３階吹抜.Enabled = True
                Numeric２階吹抜.BackColor = Color.White
                LabelＤＦ２階吹抜.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階吹抜.BackColor = Color.White
                LabelＤＦ３階吹抜.BackColor = Color.FromArgb(255, 255, 192)

                Numeric２階考無床.Enabled = True
                LabelＤＦ２階考無床.Enabled = True
                Numeric３階考無床.Enabled = True
                LabelＤＦ３階考無床.Enabled = True
                Numeric２階考無床.BackColor = Color.White
                LabelＤＦ２階考無床.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階考無床.BackColor = Color.White
                LabelＤＦ３階考無床.BackColor = Color.FromArgb(255, 255, 192)

                ' Both substitution fields are enabled. Floor 1 receives a share from floor 2 and
                ' floor 2 a share from floor 3, as formula labels ４ and ５ show.
                Numeric１階考無置換床.Enabled = True
                LabelＤＦ１階考無置換床.Enabled = True
                Numeric２階考無置換床.Enabled = True
                LabelＤＦ２階考無置換床.Enabled = True
                Numeric１階考無置換床.BackColor = Color.White
                LabelＤＦ１階考無置換床.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階考無置換床.BackColor = Color.White
                LabelＤＦ２階考無置換床.BackColor = Color.FromArgb(255, 255, 192)

                Label１階申請床.Enabled = True
                LabelＤＦ１階申請床.Enabled = True
                Label２階申請床.Enabled = True
                LabelＤＦ２階申請床.Enabled = True
                Label３階申請床.Enabled = True
                LabelＤＦ３階申請床.Enabled = True

                Label１階申請床.BackColor = Color.White
                LabelＤＦ１階申請床.BackColor = Color.FromArgb(255, 255, 192)
                Label２階申請床.BackColor = Color.White
                LabelＤＦ２階申請床.BackColor = Color.FromArgb(255, 255, 192)
                Label３階申請床.BackColor = Color.White
                LabelＤＦ３階申請床.BackColor = Color.FromArgb(255, 255, 192)


                ' For three storeys, floor 1 repeats the two-storey floor-1 steps unchanged.
                If SumYukaMenseki(1) > 0 Then
                    ' This repeats the two-storey rounding. For example, SumYukaMensekiB(1) =
                    ' 90.004 gives 9000.4 + 0.9 = 9001.3, truncated to 9001, so 90.01.
                    YukaSyuseiTani(1) = Fix((SumYukaMensekiB(1) * 100 + 0.9)) / 100 '0.01未満を切り上げ
                    KoyaTani(1) = Fix((SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)) * 100) / 100 '0.01未満を切り捨て
                    BalTani(1) = Fix(SumBalMenseki(1) * 100) / 100 '0.01未満を切り捨て
                    OHTani(1) = Fix(SumOHMenseki(1) * 100) / 100 '0.01未満を切り捨て
                    PochTani(1) = Fix(SumPochMenseki(1) * 100) / 100 '0.01未満を切り捨て
                    ' The substitution area is truncated even though it is added. 2.5 gives 250,
                    ' so KoryoHoseiTani(1) = 2.50.
                    KoryoHoseiTani(1) = Fix(SumKoryoHoseiMenseki(1) * 100) / 100 '0.01未満を切り捨て

                    If YukaSyuseiTani(1) > 0 Then
                        If TyokuYukaMenseki(1) > YukaSyuseiTani(1) + 0.04 Then
                            TyokuYukaMenseki(1) = YukaSyuseiTani(1) + 0.04
                        End If
                        If TyokuYukaMenseki(1) < YukaSyuseiTani(1) - 0.04 Then
                            TyokuYukaMenseki(1) = YukaSyuseiTani(1) - 0.04
                        End If
                    Else
                        TyokuYukaMenseki(1) = 0
                    End If

                    If KoyaTani(1) > 0 Then
                        If TyokuKoyaMenseki(1) > KoyaTani(1) + 0.04 Then
                            TyokuKoyaMenseki(1) = KoyaTani(1) + 0.04
                        End If
                        If TyokuKoyaMenseki(1) < KoyaTani(1) - 0.04 Then
                            TyokuKoyaMenseki(1) = KoyaTani(1) - 0.04
                        End If
                    Else
                        TyokuKoyaMenseki(1) = 0
                    End If


                    If BalTani(1) > 0 Then
                        If TyokuBalMenseki(1) > BalTani(1) + 0.04 Then
                            TyokuBalMenseki(1) = BalTani(1) + 0.04
                        End If
                        If TyokuBalMenseki(1) < BalTani(1) - 0.04 Then
                            TyokuBalMenseki(1) = BalTani(1) - 0.04
                        End If
                    Else
                        TyokuBalMenseki(1) = 0
                    End If


                    If OHTani(1) > 0 Then
                        If TyokuOHMenseki(1) > OHTani(1) + 0.04 Then
                            TyokuOHMenseki(1) = OHTani(1) + 0.04
                        End If
                        If TyokuOHMenseki(1) < OHTani(1) - 0.04 Then
                            TyokuOHMenseki(1) = OHTani(1) - 0.04
                        End If
                    Else
                        TyokuOHMenseki(1) = 0
                    End If


                    If PochTani(1) > 0 Then
                        If TyokuPochMenseki(1) > PochTani(1) + 0.04 Then
                            TyokuPochMenseki(1) = PochTani(1) + 0.04
                        End If
                        If TyokuPochMenseki(1) < PochTani(1) - 0.04 Then
                            TyokuPochMenseki(1) = PochTani(1) - 0.04
                        End If
                    Else
                        TyokuPochMenseki(1) = 0
                    End If


                    ' With KoryoHoseiTani(1) = 2.50, the manual substitution value is held between
                    ' 2.46 and 2.54.
                    If KoryoHoseiTani(1) > 0 Then
                        If TyokuKoryoHoseiMenseki(1) > KoryoHoseiTani(1) + 0.04 Then
                            TyokuKoryoHoseiMenseki(1) = KoryoHoseiTani(1) + 0.04
                        End If
                        If TyokuKoryoHoseiMenseki(1) < KoryoHoseiTani(1) - 0.04 Then
                            TyokuKoryoHoseiMenseki(1) = KoryoHoseiTani(1) - 0.04
                        End If
                    Else
                        TyokuKoryoHoseiMenseki(1) = 0
                    End If

                    If TyokuYukaMensekiChk = False Then
                        TyokuYukaMenseki(1) = YukaSyuseiTani(1)
                        TyokuKoyaMenseki(1) = KoyaTani(1)
                        TyokuBalMenseki(1) = BalTani(1)
                        TyokuOHMenseki(1) = OHTani(1)
                        TyokuPochMenseki(1) = PochTani(1)
                    Else
                        If TyokuYukaMenseki(1) <> YukaSyuseiTani(1) Then
                            Numeric１階床面積.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuKoyaMenseki(1) <> KoyaTani(1) Then
                            Numeric１階小屋裏.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuBalMenseki(1) <> BalTani(1) Then
                            Numeric１階ＢＡＬ.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuOHMenseki(1) <> OHTani(1) Then
                            Numeric１階ＯＨ.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuPochMenseki(1) <> PochTani(1) Then
                            Numeric１階ポーチ.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                    End If
                    'YukamensekiKoryoChk・・・true:外面線で仮計算、false:側壁線で仮計算
                    If YukamensekiKoryoChk = True Then
                        ' A zero substitution area disables the floor-1 substitution field; the
                        ' window and value are still set.
                        If KoryoHoseiTani(1) > 0 Then
                        Else
                            Numeric１階考無置換床.Enabled = False
                        End If
                        Numeric１階考無置換床.Minimum = KoryoHoseiTani(1) - 0.04
                        Numeric１階考無置換床.Maximum = KoryoHoseiTani(1) + 0.04
                        If TyokuYukaMensekiChk = False Then
                            TyokuKoryoHoseiMenseki(1) = KoryoHoseiTani(1)
                        End If
                        If TyokuKoryoHoseiMenseki(1) <> KoryoHoseiTani(1) Then
                            Numeric１階考無置換床.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        ' The window was just set around KoryoHoseiTani(1), and the kept value was
                        ' clamped to that window earlier, so this write stays within
                        ' Minimum..Maximum.
                        Numeric１階考無置換床.Value = TyokuKoryoHoseiMenseki(1)
                        LabelＤＦ１階考無置換床.Text = Format(SumKoryoHoseiMenseki(1), "0.0000")

                        ' Three-storey floor 1 uses the same outer-line formula as two storeys.
                        ' For example, 90.01 − 3.00 − 2.00 − 1.00 − 1.50 + 2.50 = 85.01.
                        TyokuSinseiMenseki(1) = TyokuYukaMenseki(1) - _
                            TyokuBalMenseki(1) - TyokuKoyaMenseki(1) - _
                             TyokuOHMenseki(1) - _
                            TyokuPochMenseki(1) + TyokuKoryoHoseiMenseki(1)


                    Else
                        '2015.1.31
                        '外面線に変更　以前
                        TyokuSinseiMenseki(1) = TyokuYukaMenseki(1) - _
                            TyokuBalMenseki(1) - TyokuKoyaMenseki(1) - _
                             TyokuOHMenseki(1) - _
                            TyokuPochMenseki(1)
                    End If
                    Numeric１階床面積.Minimum = 0
                    Numeric１階小屋裏.Minimum = 0
                    Numeric１階ＢＡＬ.Minimum = 0
                    Numeric１階ＯＨ.Minimum = 0
                    Numeric１階ポーチ.Minimum = 0

                    If YukaSyuseiTani(1) > 0 Then

                    Else
                        Numeric１階床面積.Enabled = False
                    End If

                    If KoyaTani(1) > 0 Then

                    Else
                        Numeric１階小屋裏.Enabled = False
                    End If

                    If BalTani(1) > 0 Then

                    Else
                        Numeric１階ＢＡＬ.Enabled = False
                    End If

                    If OHTani(1) > 0 Then

                    Else
                        Numeric１階ＯＨ.Enabled = False
                    End If

                    If PochTani(1) > 0 Then

                    Else
                        Numeric１階ポーチ.Enabled = False
                    End If

                    Numeric１階床面積.Minimum = YukaSyuseiTani(1) - 0.04
                    Numeric１階小屋裏.Minimum = KoyaTani(1) - 0.04
                    Numeric１階ＢＡＬ.Minimum = BalTani(1) - 0.04
                    Numeric１階ＯＨ.Minimum = OHTani(1) - 0.04
                    Numeric１階ポーチ.Minimum = PochTani(1) - 0.04

                    Numeric１階床面積.Maximum = YukaSyuseiTani(1) + 0.04
                    Numeric１階小屋裏.Maximum = KoyaTani(1) + 0.04
                    Numeric１階ＢＡＬ.Maximum = BalTani(1) + 0.04
                    Numeric１階ＯＨ.Maximum = OHTani(1) + 0.04
                    Numeric１階ポーチ.Maximum = PochTani(1) + 0.04

                    Numeric１階床面積.Value = TyokuYukaMenseki(1)
                    Numeric１階小屋裏.Value = TyokuKoyaMenseki(1)
                    Numeric１階ＢＡＬ.Value = TyokuBalMenseki(1)
                    Numeric１階ＯＨ.Value = TyokuOHMenseki(1)
                    Numeric１階ポーチ.Value = TyokuPochMenseki(1)


                    Label１階申請床.Text = Format(TyokuSinseiMenseki(1), "0.00")

                    LabelＤＦ１階床面積.Text = Format(SumYukaMensekiB(1), "0.0000")
                    LabelＤＦ１階小屋裏.Text = Format(SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1), "0.0000")

                    LabelＤＦ１階ＢＡＬ.Text = Format(SumBalMenseki(1), "0.0000")
                    LabelＤＦ１階ＯＨ.Text = Format(SumOHMenseki(1), "0.0000")
                    LabelＤＦ１階ポーチ.Text = Format(SumPochMenseki(1), "0.0000")
                    LabelＤＦ１階申請床.Text = Format(SumSinseiMenseki(1), "0.0000")


                End If


                ' Floor 2 is refreshed only when SumYukaMenseki(2) is above zero. Otherwise its
                ' fields stay enabled and white, as set above, with their previous range and
                ' value.
                If SumYukaMenseki(2) > 0 Then


                    ' For three storeys, floor 2 also has balcony, overhang and its own
                    ' substitution area from floor 3.
                    YukaSyuseiTani(2) = Fix((SumYukaMensekiB(2) * 100 + 0.9)) / 100 '0.01未満を切り上げ
                    KoyaTani(2) = Fix((SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2)) * 100) / 100 '0.01未満を切り捨て
                    ' Floor-2 balcony example: 3.3333 gives 333.33, so BalTani(2) = 3.33.
                    BalTani(2) = Fix(SumBalMenseki(2) * 100) / 100 '0.01未満を切り捨て
                    OHTani(2) = Fix(SumOHMenseki(2) * 100) / 100 '0.01未満を切り捨て
                    HukiTani(2) = Fix(SumHukiMenseki(2) * 100) / 100 '0.01未満を切り捨て
                    KoryoTani(2) = Fix(SumKoryoMenseki(2) * 100) / 100 '0.01未満を切り捨て
                    ' KoryoHoseiTani(2) is truncated from SumKoryoHoseiMenseki(2) and is the only
                    ' floor-2 component that is added. For example, 2.0049 gives 2.00.
                    KoryoHoseiTani(2) = Fix(SumKoryoHoseiMenseki(2) * 100) / 100 '0.01未満を切り捨て

                    If YukaSyuseiTani(2) > 0 Then
                        If TyokuYukaMenseki(2) > YukaSyuseiTani(2) + 0.04 Then
                            TyokuYukaMenseki(2) = YukaSyuseiTani(2) + 0.04
                        End If
                        If TyokuYukaMenseki(2) < YukaSyuseiTani(2) - 0.04 Then
                            TyokuYukaMenseki(2) = YukaSyuseiTani(2) - 0.04
                        End If
                    Else
                        TyokuYukaMenseki(2) = 0
                    End If

                    If KoyaTani(2) > 0 Then
                        If TyokuKoyaMenseki(2) > KoyaTani(2) + 0.04 Then
                            TyokuKoyaMenseki(2) = KoyaTani(2) + 0.04
                        End If
                        If TyokuKoyaMenseki(2) < KoyaTani(2) - 0.04 Then
                            TyokuKoyaMenseki(2) = KoyaTani(2) - 0.04
                        End If
                    Else
                        TyokuKoyaMenseki(2) = 0
                    End If


                    ' With BalTani(2) = 3.33, the manual balcony value is held to 3.29..3.37.
                    If BalTani(2) > 0 Then
                        If TyokuBalMenseki(2) > BalTani(2) + 0.04 Then
                            TyokuBalMenseki(2) = BalTani(2) + 0.04
                        End If
                        If TyokuBalMenseki(2) < BalTani(2) - 0.04 Then
                            TyokuBalMenseki(2) = BalTani(2) - 0.04
                        End If
                    Else
                        TyokuBalMenseki(2) = 0
                    End If


                    ' A zero overhang total on floor 2 sets its manual value to 0, so the write
                    ' below falls inside −0.04..0.04.
                    If OHTani(2) > 0 Then
                        If TyokuOHMenseki(2) > OHTani(2) + 0.04 Then
                            TyokuOHMenseki(2) = OHTani(2) + 0.04
                        End If
                        If TyokuOHMenseki(2) < OHTani(2) - 0.04 Then
                            TyokuOHMenseki(2) = OHTani(2) - 0.04
                        End If
                    Else
                        TyokuOHMenseki(2) = 0
                    End If


                    If HukiTani(2) > 0 Then
                        If TyokuHukiMenseki(2) > HukiTani(2) + 0.04 Then
                            TyokuHukiMenseki(2) = HukiTani(2) + 0.04
                        End If
                        If TyokuHukiMenseki(2) < HukiTani(2) - 0.04 Then
                            TyokuHukiMenseki(2) = HukiTani(2) - 0.04
                        End If
                    Else
                        TyokuHukiMenseki(2) = 0
                    End If


                    If KoryoTani(2) > 0 Then
                        If TyokuKoryoMenseki(2) > KoryoTani(2) + 0.04 Then
                            TyokuKoryoMenseki(2) = KoryoTani(2) + 0.04
                        End If
                        If TyokuKoryoMenseki(2) < KoryoTani(2) - 0.04 Then
                            TyokuKoryoMenseki(2) = KoryoTani(2) - 0.04
                        End If
                    Else
                        TyokuKoryoMenseki(2) = 0
                    End If


                    ' With KoryoHoseiTani(2) = 2.00, the substitution window is 1.96..2.04.
                    If KoryoHoseiTani(2) > 0 Then
                        If TyokuKoryoHoseiMenseki(2) > KoryoHoseiTani(2) + 0.04 Then
                            TyokuKoryoHoseiMenseki(2) = KoryoHoseiTani(2) + 0.04
                        End If
                        If TyokuKoryoHoseiMenseki(2) < KoryoHoseiTani(2) - 0.04 Then
                            TyokuKoryoHoseiMenseki(2) = KoryoHoseiTani(2) - 0.04
                        End If
                    Else
                        TyokuKoryoHoseiMenseki(2) = 0
                    End If


                    If TyokuYukaMensekiChk = False Then
                        TyokuYukaMenseki(2) = YukaSyuseiTani(2)
                        TyokuKoyaMenseki(2) = KoyaTani(2)
                        TyokuBalMenseki(2) = BalTani(2)
                        TyokuOHMenseki(2) = OHTani(2)
                        TyokuHukiMenseki(2) = HukiTani(2)
                        TyokuKoryoMenseki(2) = KoryoTani(2)
                        ' The substitution value is reset here and again in the outer-line block
                        ' below; both write the same value.
                        TyokuKoryoHoseiMenseki(2) = KoryoHoseiTani(2)

                    Else
                        ' Each floor-2 component except the substitution value is compared here.
                        ' The substitution field's highlight is set in the outer-line block below.
                        If TyokuYukaMenseki(2) <> YukaSyuseiTani(2) Then
                            Numeric２階床面積.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuKoyaMenseki(2) <> KoyaTani(2) Then
                            Numeric２階小屋裏.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuBalMenseki(2) <> BalTani(2) Then
                            Numeric２階ＢＡＬ.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuOHMenseki(2) <> OHTani(2) Then
                            Numeric２階ＯＨ.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuHukiMenseki(2) <> HukiTani(2) Then
                            Numeric２階吹抜.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuHukiMenseki(2) <> HukiTani(2) Then
                            Numeric２階吹抜.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuKoryoMenseki(2) <> KoryoTani(2) Then
                            Numeric２階考無床.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                    End If

                    'YukamensekiKoryoChk・・・true:外面線で仮計算、false:側壁線で仮計算
                    If YukamensekiKoryoChk = True Then
                        ' A zero substitution area disables the floor-2 substitution field; the
                        ' window and value are still set.
                        If KoryoHoseiTani(2) > 0 Then

                        Else
                            Numeric２階考無置換床.Enabled = False
                        End If

                        ' The window is fixed before Value is written. The Value is the clamped or
                        ' reset TyokuKoryoHoseiMenseki(2).
                        Numeric２階考無置換床.Minimum = KoryoHoseiTani(2) - 0.04
                        Numeric２階考無置換床.Maximum = KoryoHoseiTani(2) + 0.04
                        If TyokuYukaMensekiChk = False Then
                            TyokuKoryoHoseiMenseki(2) = KoryoHoseiTani(2)
                        End If
                        If TyokuKoryoHoseiMenseki(2) <> KoryoHoseiTani(2) Then
                            Numeric２階考無置換床.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        Numeric２階考無置換床.Value = TyokuKoryoHoseiMenseki(2)
                        ' As for floor 1, the reference shows the unrounded floor-2 substitution
                        ' total beside its two-place entry.
                        LabelＤＦ２階考無置換床.Text = Format(SumKoryoHoseiMenseki(2), "0.0000")

                        ' The floor-2 total is floor area + substitution − unconsidered − balcony
                        ' − attic − overhang − void. For example, 60 + 2 − 8 − 3 − 2 − 1 − 4 = 44.
                        TyokuSinseiMenseki(2) = TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - _
                            TyokuKoryoMenseki(2) - _
                            TyokuBalMenseki(2) - TyokuKoyaMenseki(2) - _
                            TyokuOHMenseki(2) - TyokuHukiMenseki(2)
                    Else
                        '2015.1.31
                        '外面線に変更　以前
                        TyokuSinseiMenseki(2) = TyokuYukaMenseki(2) - _
                            TyokuBalMenseki(2) - TyokuKoyaMenseki(2) - _
                            TyokuOHMenseki(2) - TyokuHukiMenseki(2)
                    End If
                    ' Six floor-2 fields are reset here. Numeric２階考無置換床 was windowed above and is
                    ' left out.
                    Numeric２階床面積.Minimum = 0
                    Numeric２階小屋裏.Minimum = 0
                    Numeric２階ＢＡＬ.Minimum = 0
                    Numeric２階ＯＨ.Minimum = 0
                    Numeric２階吹抜.Minimum = 0
                    Numeric２階考無床.Minimum = 0

                    If YukaSyuseiTani(2) > 0 Then

                    Else
                        Numeric２階床面積.Enabled = False
                    End If

                    If KoyaTani(2) > 0 Then

                    Else
                        Numeric２階小屋裏.Enabled = False
                    End If

                    If BalTani(2) > 0 Then

                    Else
                        Numeric２階ＢＡＬ.Enabled = False
                    End If

                    If OHTani(2) > 0 Then

                    Else
                        Numeric２階ＯＨ.Enabled = False
                    End If

                    If HukiTani(2) > 0 Then

                    Else
                        Numeric２階吹抜.Enabled = False
                    End If

                    If KoryoTani(2) > 0 Then

                    Else
                        Numeric２階考無床.Enabled = False
                    End If


                    ' Every floor-2 field gets its window, whether it was disabled above or not. A
                    ' zero component gets −0.04..0.04.
                    Numeric２階床面積.Minimum = YukaSyuseiTani(2) - 0.04
                    Numeric２階小屋裏.Minimum = KoyaTani(2) - 0.04
                    Numeric２階ＢＡＬ.Minimum = BalTani(2) - 0.04
                    Numeric２階ＯＨ.Minimum = OHTani(2) - 0.04
                    Numeric２階吹抜.Minimum = HukiTani(2) - 0.04
                    Numeric２階考無床.Minimum = KoryoTani(2) - 0.04

                    Numeric２階床面積.Maximum = YukaSyuseiTani(2) + 0.04
                    Numeric２階小屋裏.Maximum = KoyaTani(2) + 0.04
                    Numeric２階ＢＡＬ.Maximum = BalTani(2) + 0.04
                    Numeric２階ＯＨ.Maximum = OHTani(2) + 0.04
                    Numeric２階吹抜.Maximum = HukiTani(2) + 0.04
                    Numeric２階考無床.Maximum = KoryoTani(2) + 0.04

                    Numeric２階床面積.Value = TyokuYukaMenseki(2)
                    Numeric２階小屋裏.Value = TyokuKoyaMenseki(2)
                    Numeric２階ＢＡＬ.Value = TyokuBalMenseki(2)
                    Numeric２階ＯＨ.Value = TyokuOHMenseki(2)
                    Numeric２階吹抜.Value = TyokuHukiMenseki(2)
                    Numeric２階考無床.Value = TyokuKoryoMenseki(2)


                    ' The floor-2 result follows the formula chosen by YukamensekiKoryoChk. The
                    ' outer-line example above would show 44.00.
                    Label２階申請床.Text = Format(TyokuSinseiMenseki(2), "0.00")

                    LabelＤＦ２階床面積.Text = Format(SumYukaMensekiB(2), "0.0000")
                    LabelＤＦ２階小屋裏.Text = Format(SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2), "0.0000")
                    LabelＤＦ２階ＢＡＬ.Text = Format(SumBalMenseki(2), "0.0000")
                    LabelＤＦ２階ＯＨ.Text = Format(SumOHMenseki(2), "0.0000")
                    LabelＤＦ２階吹抜.Text = Format(SumHukiMenseki(2), "0.0000")
                    LabelＤＦ２階考無床.Text = Format(SumKoryoMenseki(2), "0.0000")
                    LabelＤＦ２階申請床.Text = Format(SumSinseiMenseki(2), "0.0000")


                End If


                ' Floor 3 is refreshed only when it has drawn area. It has floor area, attic, void
                ' and unconsidered area, with the same rounding and clamp as the lower floors.
                If SumYukaMenseki(3) > 0 Then

                    ' Floor-3 example: 40.0001 gives 4000.01 + 0.9 = 4000.91, truncated to 4000,
                    ' so 40.00 is kept. 40.0050 gives 4000.5 + 0.9 = 4001.4, so 40.01.
                    YukaSyuseiTani(3) = Fix((SumYukaMensekiB(3) * 100 + 0.9)) / 100 '0.01未満を切り上げ
                    ' As on the lower floors, the floor-3 attic figure adds both attic totals
                    ' before truncating.
                    KoyaTani(3) = Fix((SumKoyauraMenseki(3) + SumKoyauraSakujoMenseki(3)) * 100) / 100 '0.01未満を切り捨て
                    HukiTani(3) = Fix(SumHukiMenseki(3) * 100) / 100 '0.01未満を切り捨て
                    KoryoTani(3) = Fix(SumKoryoMenseki(3) * 100) / 100 '0.01未満を切り捨て

                    If YukaSyuseiTani(3) > 0 Then
                        If TyokuYukaMenseki(3) > YukaSyuseiTani(3) + 0.04 Then
                            TyokuYukaMenseki(3) = YukaSyuseiTani(3) + 0.04
                        End If
                        If TyokuYukaMenseki(3) < YukaSyuseiTani(3) - 0.04 Then
                            TyokuYukaMenseki(3) = YukaSyuseiTani(3) - 0.04
                        End If
                    Else
                        TyokuYukaMenseki(3) = 0
                    End If

                    ' With KoyaTani(3) = 1.20, the attic window is 1.16..1.24.
                    If KoyaTani(3) > 0 Then
                        If TyokuKoyaMenseki(3) > KoyaTani(3) + 0.04 Then
                            TyokuKoyaMenseki(3) = KoyaTani(3) + 0.04
                        End If
                        If TyokuKoyaMenseki(3) < KoyaTani(3) - 0.04 Then
                            TyokuKoyaMenseki(3) = KoyaTani(3) - 0.04
                        End If
                    Else
                        TyokuKoyaMenseki(3) = 0
                    End If


                    ' With HukiTani(3) = 3.00, a manual void of 3.10 is lowered to 3.04.
                    If HukiTani(3) > 0 Then
                        If TyokuHukiMenseki(3) > HukiTani(3) + 0.04 Then
                            TyokuHukiMenseki(3) = HukiTani(3) + 0.04
                        End If
                        If TyokuHukiMenseki(3) < HukiTani(3) - 0.04 Then
                            TyokuHukiMenseki(3) = HukiTani(3) - 0.04
                        End If
                    Else
                        TyokuHukiMenseki(3) = 0
                    End If


                    ' A floor-3 unconsidered area of 5.00 gives a window of 4.96..5.04. A zero
                    ' total forces the manual value to 0.
                    If KoryoTani(3) > 0 Then
                        If TyokuKoryoMenseki(3) > KoryoTani(3) + 0.04 Then
                            TyokuKoryoMenseki(3) = KoryoTani(3) + 0.04
                        End If
                        If TyokuKoryoMenseki(3) < KoryoTani(3) - 0.04 Then
                            TyokuKoryoMenseki(3) = KoryoTani(3) - 0.04
                        End If
                    Else
                        TyokuKoryoMenseki(3) = 0
                    End If


                    ' With manual entry off, the floor-3 values follow the computed ones;
                    ' otherwise differing fields turn light cyan.
                    If TyokuYukaMensekiChk = False Then
                        TyokuYukaMenseki(3) = YukaSyuseiTani(3)
                        TyokuKoyaMenseki(3) = KoyaTani(3)
                        TyokuHukiMenseki(3) = HukiTani(3)
                        TyokuKoryoMenseki(3) = KoryoTani(3)
                    Else
                        If TyokuYukaMenseki(3) <> YukaSyuseiTani(3) Then
                            Numeric３階床面積.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuKoyaMenseki(3) <> KoyaTani(3) Then
                            Numeric３階小屋裏.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuHukiMenseki(3) <> HukiTani(3) Then
                            Numeric３階吹抜.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                        If TyokuKoryoMenseki(3) <> KoryoTani(3) Then
                            Numeric３階考無床.BackColor = Color.FromArgb(192, 255, 255)
                        End If
                    End If
                    'YukamensekiKoryoChk・・・true:外面線で仮計算、false:側壁線で仮計算
                    If YukamensekiKoryoChk = True Then
                        ' Floor 3 is the top floor, so nothing is added. Its unconsidered area is
                        ' subtracted only in outer-line mode.
                        TyokuSinseiMenseki(3) = TyokuYukaMenseki(3) - _
                            TyokuKoryoMenseki(3) - _
                            TyokuKoyaMenseki(3) - TyokuHukiMenseki(3)
                    Else
                        ' Side-wall example: 40.01 − 1.20 − 3.00 = 35.81, with the unconsidered
                        ' area left inside the total.
                        TyokuSinseiMenseki(3) = TyokuYukaMenseki(3) - _
                            TyokuKoyaMenseki(3) - TyokuHukiMenseki(3)
                    End If

                    ' Floor 3 has only four fields, so only four ranges are reset.
                    Numeric３階床面積.Minimum = 0
                    Numeric３階小屋裏.Minimum = 0
                    Numeric３階吹抜.Minimum = 0
                    Numeric３階考無床.Minimum = 0

                    If YukaSyuseiTani(3) > 0 Then

                    Else
                        Numeric３階床面積.Enabled = False
                    End If

                    If KoyaTani(3) > 0 Then

                    Else
                        Numeric３階小屋裏.Enabled = False
                    End If


                    If HukiTani(3) > 0 Then

                    Else
                        Numeric３階吹抜.Enabled = False
                    End If

                    If KoryoTani(3) > 0 Then


                    Else
                        Numeric３階考無床.Enabled = False
                    End If

                    ' For floor 3, the window is set before Value, as for floor 1.
                    Numeric３階床面積.Minimum = YukaSyuseiTani(3) - 0.04
                    Numeric３階小屋裏.Minimum = KoyaTani(3) - 0.04
                    Numeric３階吹抜.Minimum = HukiTani(3) - 0.04
                    Numeric３階考無床.Minimum = KoryoTani(3) - 0.04

                    Numeric３階床面積.Maximum = YukaSyuseiTani(3) + 0.04
                    Numeric３階小屋裏.Maximum = KoyaTani(3) + 0.04
                    Numeric３階吹抜.Maximum = HukiTani(3) + 0.04
                    Numeric３階考無床.Maximum = KoryoTani(3) + 0.04


                    ' Each Value lies in its window, because the Tyoku value was clamped to it or
                    ' reset to its centre above.
                    Numeric３階床面積.Value = TyokuYukaMenseki(3)
                    Numeric３階小屋裏.Value = TyokuKoyaMenseki(3)
                    Numeric３階吹抜.Value = TyokuHukiMenseki(3)
                    Numeric３階考無床.Value = TyokuKoryoMenseki(3)


                    ' The floor-3 result uses adjusted values to two places; its reference label
                    ' shows the unrounded total.
                    Label３階申請床.Text = Format(TyokuSinseiMenseki(3), "0.00")


                    ' The floor-3 reference labels show the unrounded Sum values to four places,
                    ' as on the lower floors.
                    LabelＤＦ３階床面積.Text = Format(SumYukaMensekiB(3), "0.0000")
                    LabelＤＦ３階小屋裏.Text = Format(SumKoyauraMenseki(3), "0.0000")
                    LabelＤＦ３階吹抜.Text = Format(SumHukiMenseki(3), "0.0000")
                    LabelＤＦ３階考無床.Text = Format(SumKoryoMenseki(3), "0.0000")
                    ' This is the last write to the panel. Control then falls through to the line
                    ' that clears UtiwakeYukaSiyoChk.
                    LabelＤＦ３階申請床.Text = Format(SumSinseiMenseki(3), "0.0000")


                End If
            End If
        End If
        ' The flag is cleared only here, after every control has been written. The GoTo above
        ' lands before this line, so every path through the routine reaches it.
        UtiwakeYukaSiyoChk = False

    End Sub


End Class
