' Fills the maincad form's per-floor, per-direction 壁率比面積 input panel from area totals held in
' form-level arrays. The single method first resets every NumericUpDown and label for floors 1 to
' 3. It leaves early when there is no floor area, or when no floor-1 MaxTakakuMenseki entry is
' positive, and otherwise enables only the floors that Kaidate covers. For each enabled floor it
' sums several area arrays into one computed value per direction, shows that value in a label,
' limits the matching NumericUpDown to within 0.1 of it, and writes the control's final value back
' into MaxKaberituMenseki. KaberituSiyoChk is held True for the whole run and is set back to False
' on each of the three exit paths.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Afterwards, each enabled direction's NumericUpDown value and its MaxKaberituMenseki entry
    ''' both lie inside the ±0.1 window. When TyokuKaberituMensekiChk is True, a previously stored
    ''' MaxKaberituMenseki value survives, clamped into the window. When it is False, the stored
    ''' value is replaced by the computed value.
    ''' </summary>
    Private Sub TyokuNyuryokuKaberituMenseki()
        Dim kC, jC As Integer
        ' Indexed as (floor, direction). Rows 1 to 3 are floors, and row 0 is never filled.
        ' Columns 0 to 3 are directions: 3 feeds the 上 controls, 2 the 下 controls, 0 the 左
        ' controls and 1 the 右 controls.
        Dim minpercent(3, 3) As Single
        '軸組チェックを終了し面積チェック へ行ってしまったとき戻すため
        KaberituSiyoChk = True
        'グループボックスのEnabledがFalseでもコントロールの色が変わる対策
        Group壁率比面積１階.Enabled = False
        Group壁率比面積２階.Enabled = False
        Group壁率比面積３階.Enabled = False
        ' Every floor is first reset to the grey Control colour, so floors skipped later by the
        ' Kaidate jumps keep that look.
        Numeric１階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        Numeric１階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        Numeric１階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        Numeric１階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        Numeric２階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        Numeric２階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        Numeric２階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        Numeric２階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        Numeric３階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        Numeric３階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        Numeric３階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        Numeric３階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        Label１階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        Label１階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        Label１階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        Label１階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        Label２階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        Label２階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        Label２階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        Label２階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        Label３階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        Label３階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        Label３階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        Label３階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' Minimum and Maximum are widened before Value is zeroed, so that 0 lies inside the range
        ' when it is assigned. NumericUpDown throws if Value falls outside Minimum..Maximum, and a
        ' previous run may have left a narrow range such as 2.25..2.45.
        Numeric１階壁率面積上.Minimum = 0
        Numeric１階壁率面積下.Minimum = 0
        Numeric１階壁率面積左.Minimum = 0
        Numeric１階壁率面積右.Minimum = 0
        Numeric２階壁率面積上.Minimum = 0
        Numeric２階壁率面積下.Minimum = 0
        Numeric２階壁率面積左.Minimum = 0
        Numeric２階壁率面積右.Minimum = 0
        Numeric３階壁率面積上.Minimum = 0
        Numeric３階壁率面積下.Minimum = 0
        Numeric３階壁率面積左.Minimum = 0
        Numeric３階壁率面積右.Minimum = 0
        Numeric１階壁率面積上.Maximum = 1000
        Numeric１階壁率面積下.Maximum = 1000
        Numeric１階壁率面積左.Maximum = 1000
        Numeric１階壁率面積右.Maximum = 1000
        Numeric２階壁率面積上.Maximum = 1000
        Numeric２階壁率面積下.Maximum = 1000
        Numeric２階壁率面積左.Maximum = 1000
        Numeric２階壁率面積右.Maximum = 1000
        Numeric３階壁率面積上.Maximum = 1000
        Numeric３階壁率面積下.Maximum = 1000
        Numeric３階壁率面積左.Maximum = 1000
        Numeric３階壁率面積右.Maximum = 1000
        Numeric１階壁率面積上.Value = 0
        Numeric１階壁率面積下.Value = 0
        Numeric１階壁率面積左.Value = 0
        Numeric１階壁率面積右.Value = 0
        Numeric２階壁率面積上.Value = 0
        Numeric２階壁率面積下.Value = 0
        Numeric２階壁率面積左.Value = 0
        Numeric２階壁率面積右.Value = 0
        Numeric３階壁率面積上.Value = 0
        Numeric３階壁率面積下.Value = 0
        Numeric３階壁率面積左.Value = 0
        Numeric３階壁率面積右.Value = 0
        ' Labels are blanked so that floors not processed below show no computed value.
        Label１階壁率面積上.Text = ""
        Label１階壁率面積下.Text = ""
        Label１階壁率面積左.Text = ""
        Label１階壁率面積右.Text = ""
        Label２階壁率面積上.Text = ""
        Label２階壁率面積下.Text = ""
        Label２階壁率面積左.Text = ""
        Label２階壁率面積右.Text = ""
        Label３階壁率面積上.Text = ""
        Label３階壁率面積下.Text = ""
        Label３階壁率面積左.Text = ""
        Label３階壁率面積右.Text = ""
        ' With no floor area on any of the three floors, nothing is enabled. The flag is cleared
        ' before leaving, as on the other exit paths.
        If SumYukaMenseki(1) = 0 And SumYukaMenseki(2) = 0 And SumYukaMenseki(3) = 0 Then
            KaberituSiyoChk = False
            Exit Sub
        End If
        '直接入力壁率比面積
        For jC = 0 To 3
            ' Searches floor 1 only, looking for a direction whose MaxTakakuMenseki entry parses
            ' to a positive number through Val.
            If Val(MaxTakakuMenseki(1, jC)) > 0 Then Exit For
        Next jC
        ' When Exit For never fires, the loop leaves jC one past its end value, at 4. So this
        ' exits when all four floor-1 entries are zero, negative or non-numeric.
        If jC = 4 Then KaberituSiyoChk = False : Exit Sub
        ' The checkbox is set from the stored flag; nothing in this method reads the checkbox
        ' back.
        If TyokuKaberituMensekiChk = True Then
            CheckＤＦ壁率比面積.Checked = True
        Else
            CheckＤＦ壁率比面積.Checked = False
        End If
        ' Floor 1 is always enabled once the checks pass. Editable controls turn white and their
        ' reference labels turn light yellow.
        Group壁率比面積.Enabled = True
        Group壁率比面積１階.Enabled = True
        Numeric１階壁率面積上.BackColor = Color.White
        Numeric１階壁率面積下.BackColor = Color.White
        Numeric１階壁率面積左.BackColor = Color.White
        Numeric１階壁率面積右.BackColor = Color.White
        Label１階壁率面積上.BackColor = Color.FromArgb(255, 255, 192)
        Label１階壁率面積下.BackColor = Color.FromArgb(255, 255, 192)
        Label１階壁率面積左.BackColor = Color.FromArgb(255, 255, 192)
        Label１階壁率面積右.BackColor = Color.FromArgb(255, 255, 192)
        ' Kaidate 0 skips floors 2 and 3, and Kaidate 1 skips only floor 3. Any other value
        ' enables all three floors.
        If Kaidate = 0 Then GoTo Skippper2
        Group壁率比面積２階.Enabled = True
        Numeric２階壁率面積上.BackColor = Color.White
        Numeric２階壁率面積下.BackColor = Color.White
        Numeric２階壁率面積左.BackColor = Color.White
        Numeric２階壁率面積右.BackColor = Color.White
        Label２階壁率面積上.BackColor = Color.FromArgb(255, 255, 192)
        Label２階壁率面積下.BackColor = Color.FromArgb(255, 255, 192)
        Label２階壁率面積左.BackColor = Color.FromArgb(255, 255, 192)
        Label２階壁率面積右.BackColor = Color.FromArgb(255, 255, 192)

        If Kaidate = 1 Then GoTo Skippper2

        Group壁率比面積３階.Enabled = True
        Numeric３階壁率面積上.BackColor = Color.White
        Numeric３階壁率面積下.BackColor = Color.White
        Numeric３階壁率面積左.BackColor = Color.White
        Numeric３階壁率面積右.BackColor = Color.White
        Label３階壁率面積上.BackColor = Color.FromArgb(255, 255, 192)
        Label３階壁率面積下.BackColor = Color.FromArgb(255, 255, 192)
        Label３階壁率面積左.BackColor = Color.FromArgb(255, 255, 192)
        Label３階壁率面積右.BackColor = Color.FromArgb(255, 255, 192)


Skippper2:

        ' Builds the base value for each enabled floor and direction. When JusokuChk is True it
        ' starts from TakakuMenseki, otherwise from JusokuTakakuMenseki, and in both cases adds
        ' the JusikuKoyaMenseki and JusikuBalMenseki entries.
        For kC = 1 To Kaidate + 1
            For jC = 0 To 3
                If JusokuChk = True Then
                    minpercent(kC, jC) = TakakuMenseki(kC, jC) + JusikuKoyaMenseki(kC, jC) + JusikuBalMenseki(kC, jC)
                Else

                    minpercent(kC, jC) = JusokuTakakuMenseki(kC, jC) + JusikuKoyaMenseki(kC, jC) + JusikuBalMenseki(kC, jC)
                End If

            Next jC
        Next kC
        For jC = 0 To 3
            ' Floor 1 also adds JusikuKoyaMensekiTA1 rows 2 and 3, each truncated toward zero to
            ' two decimals. For example, 1.237 × 100 = 123.7, Fix gives 123, and dividing by 100
            ' gives 1.23.
            minpercent(1, jC) = minpercent(1, jC) + (Fix(JusikuKoyaMensekiTA1(2, jC) * 100) / 100) + (Fix(JusikuKoyaMensekiTA1(3, jC) * 100) / 100)
        Next jC

        ' Each floor-1 control is enabled first, then disabled again if its computed value is zero
        ' or negative, so a direction with no area cannot be edited.
        Numeric１階壁率面積上.Enabled = True
        Numeric１階壁率面積下.Enabled = True
        Numeric１階壁率面積左.Enabled = True
        Numeric１階壁率面積右.Enabled = True

        If minpercent(1, 3) > 0 Then
        Else
            Numeric１階壁率面積上.Enabled = False
        End If
        If minpercent(1, 2) > 0 Then
        Else
            Numeric１階壁率面積下.Enabled = False
        End If
        If minpercent(1, 0) > 0 Then
        Else
            Numeric１階壁率面積左.Enabled = False
        End If
        If minpercent(1, 1) > 0 Then
        Else
            Numeric１階壁率面積右.Enabled = False
        End If

        ' The editable window is the computed value ±0.1. For example, 2.35 gives Minimum 2.25 and
        ' Maximum 2.45, while 0 gives -0.1 to 0.1. Raising Minimum first works because the reset
        ' above left Maximum at 1000.
        Numeric１階壁率面積上.Minimum = minpercent(1, 3) - 0.1
        Numeric１階壁率面積下.Minimum = minpercent(1, 2) - 0.1
        Numeric１階壁率面積左.Minimum = minpercent(1, 0) - 0.1
        Numeric１階壁率面積右.Minimum = minpercent(1, 1) - 0.1

        Numeric１階壁率面積上.Maximum = minpercent(1, 3) + 0.1
        Numeric１階壁率面積下.Maximum = minpercent(1, 2) + 0.1
        Numeric１階壁率面積左.Maximum = minpercent(1, 0) + 0.1
        Numeric１階壁率面積右.Maximum = minpercent(1, 1) + 0.1


        ' With direct input on, each stored value is clamped into the window before it is
        ' assigned, so the Value assignment stays in range. For example, a stored 3.0 against a
        ' computed 2.35 becomes 2.45, and a stored 1.0 becomes 2.25.
        If TyokuKaberituMensekiChk = True Then
            If MaxKaberituMenseki(1, 3) > minpercent(1, 3) + 0.1 Then MaxKaberituMenseki(1, 3) = minpercent(1, 3) + 0.1
            If MaxKaberituMenseki(1, 3) < minpercent(1, 3) - 0.1 Then MaxKaberituMenseki(1, 3) = minpercent(1, 3) - 0.1
            If MaxKaberituMenseki(1, 2) > minpercent(1, 2) + 0.1 Then MaxKaberituMenseki(1, 2) = minpercent(1, 2) + 0.1
            If MaxKaberituMenseki(1, 2) < minpercent(1, 2) - 0.1 Then MaxKaberituMenseki(1, 2) = minpercent(1, 2) - 0.1
            If MaxKaberituMenseki(1, 0) > minpercent(1, 0) + 0.1 Then MaxKaberituMenseki(1, 0) = minpercent(1, 0) + 0.1
            If MaxKaberituMenseki(1, 0) < minpercent(1, 0) - 0.1 Then MaxKaberituMenseki(1, 0) = minpercent(1, 0) - 0.1
            If MaxKaberituMenseki(1, 1) > minpercent(1, 1) + 0.1 Then MaxKaberituMenseki(1, 1) = minpercent(1, 1) + 0.1
            If MaxKaberituMenseki(1, 1) < minpercent(1, 1) - 0.1 Then MaxKaberituMenseki(1, 1) = minpercent(1, 1) - 0.1
            Numeric１階壁率面積上.Value = MaxKaberituMenseki(1, 3)
            Numeric１階壁率面積下.Value = MaxKaberituMenseki(1, 2)
            Numeric１階壁率面積左.Value = MaxKaberituMenseki(1, 0)
            Numeric１階壁率面積右.Value = MaxKaberituMenseki(1, 1)
        Else
            ' With direct input off, the control shows the computed value and any stored value is
            ' ignored.
            Numeric１階壁率面積上.Value = minpercent(1, 3)
            Numeric１階壁率面積下.Value = minpercent(1, 2)
            Numeric１階壁率面積左.Value = minpercent(1, 0)
            Numeric１階壁率面積右.Value = minpercent(1, 1)
        End If
        ' Labels always show the computed value to two decimals, as the reference that the
        ' control's value is compared against below.
        Label１階壁率面積上.Text = Format(Val(minpercent(1, 3)), "0.00")
        Label１階壁率面積下.Text = Format(Val(minpercent(1, 2)), "0.00")
        Label１階壁率面積左.Text = Format(Val(minpercent(1, 0)), "0.00")
        Label１階壁率面積右.Text = Format(Val(minpercent(1, 1)), "0.00")
        ' Writing the control's value back makes MaxKaberituMenseki hold exactly the displayed,
        ' in-range number.
        MaxKaberituMenseki(1, 3) = Numeric１階壁率面積上.Value
        MaxKaberituMenseki(1, 2) = Numeric１階壁率面積下.Value
        MaxKaberituMenseki(1, 0) = Numeric１階壁率面積左.Value
        MaxKaberituMenseki(1, 1) = Numeric１階壁率面積右.Value

        ' A control whose value differs from its label text turns light cyan. For example, a label
        ' of 2.35 with the control moved to 2.45 is highlighted.
        If Val(Numeric１階壁率面積上.Value) <> Val(Label１階壁率面積上.Text) Then Numeric１階壁率面積上.BackColor = Color.FromArgb(192, 255, 255)
        If Val(Numeric１階壁率面積下.Value) <> Val(Label１階壁率面積下.Text) Then Numeric１階壁率面積下.BackColor = Color.FromArgb(192, 255, 255)
        If Val(Numeric１階壁率面積左.Value) <> Val(Label１階壁率面積左.Text) Then Numeric１階壁率面積左.BackColor = Color.FromArgb(192, 255, 255)
        If Val(Numeric１階壁率面積右.Value) <> Val(Label１階壁率面積右.Text) Then Numeric１階壁率面積右.BackColor = Color.FromArgb(192, 255, 255)


        ' Floor 2 repeats the floor-1 steps. Its only extra term is JusikuKoyaMensekiTA2 row 3,
        ' truncated to two decimals in the same way.
        If Kaidate = 0 Then GoTo Skippper3
        For jC = 0 To 3
            minpercent(2, jC) = minpercent(2, jC) + (Fix(JusikuKoyaMensekiTA2(3, jC) * 100) / 100)
        Next jC
        ' Same enable-then-disable rule as floor 1, applied to the floor-2 computed values.
        Numeric２階壁率面積上.Enabled = True
        Numeric２階壁率面積下.Enabled = True
        Numeric２階壁率面積左.Enabled = True
        Numeric２階壁率面積右.Enabled = True
        If minpercent(2, 3) > 0 Then
        Else
            Numeric２階壁率面積上.Enabled = False
        End If
        If minpercent(2, 2) > 0 Then
        Else
            Numeric２階壁率面積下.Enabled = False
        End If
        If minpercent(2, 0) > 0 Then
        Else
            Numeric２階壁率面積左.Enabled = False
        End If
        If minpercent(2, 1) > 0 Then
        Else
            Numeric２階壁率面積右.Enabled = False
        End If
        ' Floor-2 window of computed value ±0.1, raised from the 0..1000 reset range just as on
        ' floor 1.
        Numeric２階壁率面積上.Minimum = minpercent(2, 3) - 0.1
        Numeric２階壁率面積下.Minimum = minpercent(2, 2) - 0.1
        Numeric２階壁率面積左.Minimum = minpercent(2, 0) - 0.1
        Numeric２階壁率面積右.Minimum = minpercent(2, 1) - 0.1

        Numeric２階壁率面積上.Maximum = minpercent(2, 3) + 0.1
        Numeric２階壁率面積下.Maximum = minpercent(2, 2) + 0.1
        Numeric２階壁率面積左.Maximum = minpercent(2, 0) + 0.1
        Numeric２階壁率面積右.Maximum = minpercent(2, 1) + 0.1

        ' Stored floor-2 values are clamped into the window before display, so the Value
        ' assignment stays in range.
        If TyokuKaberituMensekiChk = True Then
            If MaxKaberituMenseki(2, 3) > minpercent(2, 3) + 0.1 Then MaxKaberituMenseki(2, 3) = minpercent(2, 3) + 0.1
            If MaxKaberituMenseki(2, 3) < minpercent(2, 3) - 0.1 Then MaxKaberituMenseki(2, 3) = minpercent(2, 3) - 0.1
            If MaxKaberituMenseki(2, 2) > minpercent(2, 2) + 0.1 Then MaxKaberituMenseki(2, 2) = minpercent(2, 2) + 0.1
            If MaxKaberituMenseki(2, 2) < minpercent(2, 2) - 0.1 Then MaxKaberituMenseki(2, 2) = minpercent(2, 2) - 0.1
            If MaxKaberituMenseki(2, 0) > minpercent(2, 0) + 0.1 Then MaxKaberituMenseki(2, 0) = minpercent(2, 0) + 0.1
            If MaxKaberituMenseki(2, 0) < minpercent(2, 0) - 0.1 Then MaxKaberituMenseki(2, 0) = minpercent(2, 0) - 0.1
            If MaxKaberituMenseki(2, 1) > minpercent(2, 1) + 0.1 Then MaxKaberituMenseki(2, 1) = minpercent(2, 1) + 0.1
            If MaxKaberituMenseki(2, 1) < minpercent(2, 1) - 0.1 Then MaxKaberituMenseki(2, 1) = minpercent(2, 1) - 0.1
            Numeric２階壁率面積上.Value = MaxKaberituMenseki(2, 3)
            Numeric２階壁率面積下.Value = MaxKaberituMenseki(2, 2)
            Numeric２階壁率面積左.Value = MaxKaberituMenseki(2, 0)
            Numeric２階壁率面積右.Value = MaxKaberituMenseki(2, 1)
        Else
            Numeric２階壁率面積上.Value = minpercent(2, 3)
            Numeric２階壁率面積下.Value = minpercent(2, 2)
            Numeric２階壁率面積左.Value = minpercent(2, 0)
            Numeric２階壁率面積右.Value = minpercent(2, 1)
        End If

        Label２階壁率面積上.Text = Format(Val(minpercent(2, 3)), "0.00")
        Label２階壁率面積下.Text = Format(Val(minpercent(2, 2)), "0.00")
        Label２階壁率面積左.Text = Format(Val(minpercent(2, 0)), "0.00")
        Label２階壁率面積右.Text = Format(Val(minpercent(2, 1)), "0.00")
        ' Write-back keeps MaxKaberituMenseki for floor 2 equal to what the controls show.
        MaxKaberituMenseki(2, 3) = Numeric２階壁率面積上.Value
        MaxKaberituMenseki(2, 2) = Numeric２階壁率面積下.Value
        MaxKaberituMenseki(2, 0) = Numeric２階壁率面積左.Value
        MaxKaberituMenseki(2, 1) = Numeric２階壁率面積右.Value
        ' Floor-2 controls that differ from the two-decimal label text are marked light cyan.
        If Val(Numeric２階壁率面積上.Value) <> Val(Label２階壁率面積上.Text) Then Numeric２階壁率面積上.BackColor = Color.FromArgb(192, 255, 255)
        If Val(Numeric２階壁率面積下.Value) <> Val(Label２階壁率面積下.Text) Then Numeric２階壁率面積下.BackColor = Color.FromArgb(192, 255, 255)
        If Val(Numeric２階壁率面積左.Value) <> Val(Label２階壁率面積左.Text) Then Numeric２階壁率面積左.BackColor = Color.FromArgb(192, 255, 255)
        If Val(Numeric２階壁率面積右.Value) <> Val(Label２階壁率面積右.Text) Then Numeric２階壁率面積右.BackColor = Color.FromArgb(192, 255, 255)

        ' Floor 3 uses the base sums from the earlier loop unchanged; no truncated extra term is
        ' added for it.
        If Kaidate = 1 Then GoTo Skippper3

        ' Same enable-then-disable rule, applied to the floor-3 computed values.
        Numeric３階壁率面積上.Enabled = True
        Numeric３階壁率面積下.Enabled = True
        Numeric３階壁率面積左.Enabled = True
        Numeric３階壁率面積右.Enabled = True
        If minpercent(3, 3) > 0 Then
        Else
            Numeric３階壁率面積上.Enabled = False
        End If
        If minpercent(3, 2) > 0 Then
        Else
            Numeric３階壁率面積下.Enabled = False
        End If
        If minpercent(3, 0) > 0 Then
        Else
            Numeric３階壁率面積左.Enabled = False
        End If
        If minpercent(3, 1) > 0 Then
        Else
            Numeric３階壁率面積右.Enabled = False
        End If

        ' Floor-3 window of computed value ±0.1.
        Numeric３階壁率面積上.Minimum = minpercent(3, 3) - 0.1
        Numeric３階壁率面積下.Minimum = minpercent(3, 2) - 0.1
        Numeric３階壁率面積左.Minimum = minpercent(3, 0) - 0.1
        Numeric３階壁率面積右.Minimum = minpercent(3, 1) - 0.1

        Numeric３階壁率面積上.Maximum = minpercent(3, 3) + 0.1
        Numeric３階壁率面積下.Maximum = minpercent(3, 2) + 0.1
        Numeric３階壁率面積左.Maximum = minpercent(3, 0) + 0.1
        Numeric３階壁率面積右.Maximum = minpercent(3, 1) + 0.1

        ' Stored floor-3 values are clamped into the window before they are assigned to the
        ' controls.
        If TyokuKaberituMensekiChk = True Then
            If MaxKaberituMenseki(3, 3) > minpercent(3, 3) + 0.1 Then MaxKaberituMenseki(3, 3) = minpercent(3, 3) + 0.1
            If MaxKaberituMenseki(3, 3) < minpercent(3, 3) - 0.1 Then MaxKaberituMenseki(3, 3) = minpercent(3, 3) - 0.1
            If MaxKaberituMenseki(3, 2) > minpercent(3, 2) + 0.1 Then MaxKaberituMenseki(3, 2) = minpercent(3, 2) + 0.1
            If MaxKaberituMenseki(3, 2) < minpercent(3, 2) - 0.1 Then MaxKaberituMenseki(3, 2) = minpercent(3, 2) - 0.1
            If MaxKaberituMenseki(3, 0) > minpercent(3, 0) + 0.1 Then MaxKaberituMenseki(3, 0) = minpercent(3, 0) + 0.1
            If MaxKaberituMenseki(3, 0) < minpercent(3, 0) - 0.1 Then MaxKaberituMenseki(3, 0) = minpercent(3, 0) - 0.1
            If MaxKaberituMenseki(3, 1) > minpercent(3, 1) + 0.1 Then MaxKaberituMenseki(3, 1) = minpercent(3, 1) + 0.1
            If MaxKaberituMenseki(3, 1) < minpercent(3, 1) - 0.1 Then MaxKaberituMenseki(3, 1) = minpercent(3, 1) - 0.1
            Numeric３階壁率面積上.Value = MaxKaberituMenseki(3, 3)
            Numeric３階壁率面積下.Value = MaxKaberituMenseki(3, 2)
            Numeric３階壁率面積左.Value = MaxKaberituMenseki(3, 0)
            Numeric３階壁率面積右.Value = MaxKaberituMenseki(3, 1)
        Else
            Numeric３階壁率面積上.Value = minpercent(3, 3)
            Numeric３階壁率面積下.Value = minpercent(3, 2)
            Numeric３階壁率面積左.Value = minpercent(3, 0)
            Numeric３階壁率面積右.Value = minpercent(3, 1)
        End If
        Label３階壁率面積上.Text = Format(Val(minpercent(3, 3)), "0.00")
        Label３階壁率面積下.Text = Format(Val(minpercent(3, 2)), "0.00")
        Label３階壁率面積左.Text = Format(Val(minpercent(3, 0)), "0.00")
        Label３階壁率面積右.Text = Format(Val(minpercent(3, 1)), "0.00")
        ' Write-back keeps MaxKaberituMenseki for floor 3 equal to what the controls show.
        MaxKaberituMenseki(3, 3) = Numeric３階壁率面積上.Value
        MaxKaberituMenseki(3, 2) = Numeric３階壁率面積下.Value
        MaxKaberituMenseki(3, 0) = Numeric３階壁率面積左.Value
        MaxKaberituMenseki(3, 1) = Numeric３階壁率面積右.Value
        ' Floor-3 controls whose value differs from the label text are marked light cyan.
        If Val(Numeric３階壁率面積上.Value) <> Val(Label３階壁率面積上.Text) Then Numeric３階壁率面積上.BackColor = Color.FromArgb(192, 255, 255)
        If Val(Numeric３階壁率面積下.Value) <> Val(Label３階壁率面積下.Text) Then Numeric３階壁率面積下.BackColor = Color.FromArgb(192, 255, 255)
        If Val(Numeric３階壁率面積左.Value) <> Val(Label３階壁率面積左.Text) Then Numeric３階壁率面積左.BackColor = Color.FromArgb(192, 255, 255)
        If Val(Numeric３階壁率面積右.Value) <> Val(Label３階壁率面積右.Text) Then Numeric３階壁率面積右.BackColor = Color.FromArgb(192, 255, 255)

Skippper3:

        ' Clears the guard flag set at the start. Both Kaidate jumps land above this line, so
        ' every run that passes the early checks ends here.
        KaberituSiyoChk = False
    End Sub

End Class
