' Keeps the look of the settings dialog in step with its selections. Each option group shares one
' CheckedChanged handler that first paints every member of the group with the system Control color
' and then marks one member: by back color (192, 255, 255) in most groups, or by FlatStyle.Popup
' in the wall-input group. The handler picks that member by comparing the sender's Tag with
' integer cases, so each control's Tag must hold the number its case expects. Master check boxes
' enable or disable their dependent controls; on re-enable they restore the highlight from each
' control's current Checked state, since the group handlers only run when a check actually
' changes.
Partial Public Class kankyo
    Inherits Form

    ''' <summary>
    ''' Only closes the form; nothing in this handler copies control values anywhere.
    ''' </summary>
    Private Sub Buttonキャンセル_Click(sender As Object, e As EventArgs) Handles Buttonキャンセル.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checked shows the highlight color and unchecked restores Control. Check グリッド表示 also sets
    ''' this box's color, so the two handlers must keep using the same pair of colors.
    ''' </summary>
    Private Sub Check視認性向上_CheckedChanged(sender As Object, e As EventArgs) Handles Check視認性向上.CheckedChanged
        If Check視認性向上.Checked = True Then
            Check視認性向上.BackColor = Color.FromArgb(192, 255, 255)
        Else
            Check視認性向上.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
    End Sub

    ''' <summary>
    ''' Tags 1 to 4 map to 淡, やや淡, やや濃 and 濃 in that order. The handler does not read
    ''' sender.Checked, so it also runs for the button that is losing its check. The highlight left
    ''' showing is set by whichever of the two events fires last.
    ''' </summary>
    Private Sub Radioグリッド線色_CheckedChanged(sender As Object, e As EventArgs) Handles Radioグリッド淡.CheckedChanged, Radioグリッドやや淡.CheckedChanged, Radioグリッドやや濃.CheckedChanged, Radioグリッド濃.CheckedChanged
        Radioグリッド淡.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioグリッドやや淡.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioグリッドやや濃.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioグリッド濃.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' sender is typed Object, so .tag is late-bound and the comparison with each integer case
        ' is made at run time. A Tag that matches no case leaves the whole group in the Control
        ' color.
        Select Case sender.tag
            Case 1
                Radioグリッド淡.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radioグリッドやや淡.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radioグリッドやや濃.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radioグリッド濃.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    ''' <summary>
    ''' This group counts from 0, so Tag 0 selects Radioスケール０. In this group, and in the groups at
    ''' 54, 74, 94, 120 and 225, the Tag equals the digit in the control's name.
    ''' </summary>
    Private Sub Radioスケール表示_CheckedChanged(sender As Object, e As EventArgs) Handles Radioスケール０.CheckedChanged, Radioスケール１.CheckedChanged, Radioスケール２.CheckedChanged, Radioスケール３.CheckedChanged, Radioスケール４.CheckedChanged
        Radioスケール０.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioスケール１.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioスケール２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioスケール３.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioスケール４.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' For example, a Tag of 3 first resets all five buttons and then colors only Radioスケール３.
        Select Case sender.tag
            Case 0
                Radioスケール０.BackColor = Color.FromArgb(192, 255, 255)
            Case 1
                Radioスケール１.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radioスケール２.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radioスケール３.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radioスケール４.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    ''' <summary>
    ''' Same reset-then-highlight pattern with Tags 1 to 5. There is no master check box for this
    ''' group, so it is never disabled here.
    ''' </summary>
    Private Sub Radio画面標準_CheckedChanged(sender As Object, e As EventArgs) Handles Radio画面標準１.CheckedChanged, Radio画面標準２.CheckedChanged, Radio画面標準３.CheckedChanged, Radio画面標準４.CheckedChanged, Radio画面標準５.CheckedChanged
        Radio画面標準１.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio画面標準２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio画面標準３.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio画面標準４.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio画面標準５.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case 1
                Radio画面標準１.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radio画面標準２.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio画面標準３.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio画面標準４.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio画面標準５.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    ''' <summary>
    ''' Tags run from 2 to 6 to match the names, so a Tag of 1 would match no case and leave every
    ''' button uncolored.
    ''' </summary>
    Private Sub Radio拡大倍率_CheckedChanged(sender As Object, e As EventArgs) Handles Radio拡大倍率２.CheckedChanged, Radio拡大倍率３.CheckedChanged, Radio拡大倍率４.CheckedChanged, Radio拡大倍率５.CheckedChanged, Radio拡大倍率６.CheckedChanged
        Radio拡大倍率２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio拡大倍率３.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio拡大倍率４.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio拡大倍率５.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio拡大倍率６.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case 2
                Radio拡大倍率２.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio拡大倍率３.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio拡大倍率４.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio拡大倍率５.BackColor = Color.FromArgb(192, 255, 255)
            Case 6
                Radio拡大倍率６.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    ''' <summary>
    ''' Seven buttons with Tags 1 to 7. The Y group below repeats this layout, and the two handlers
    ''' are kept separate so that a choice in one group never repaints the other.
    ''' </summary>
    Private Sub Radio通り芯軸名Ｘ_CheckedChanged(sender As Object, e As EventArgs) Handles Radio通り芯Ｘ1.CheckedChanged, Radio通り芯Ｘ2.CheckedChanged, Radio通り芯Ｘ3.CheckedChanged, Radio通り芯Ｘ4.CheckedChanged, Radio通り芯Ｘ5.CheckedChanged, Radio通り芯Ｘ6.CheckedChanged, Radio通り芯Ｘ7.CheckedChanged
        Radio通り芯Ｘ1.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｘ2.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｘ3.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｘ4.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｘ5.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｘ6.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｘ7.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case 1
                Radio通り芯Ｘ1.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radio通り芯Ｘ2.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio通り芯Ｘ3.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio通り芯Ｘ4.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio通り芯Ｘ5.BackColor = Color.FromArgb(192, 255, 255)
            Case 6
                Radio通り芯Ｘ6.BackColor = Color.FromArgb(192, 255, 255)
            Case 7
                Radio通り芯Ｘ7.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    ''' <summary>
    ''' Mirror of the X handler for the Y buttons. Tags 1 to 7 map to Radio通り芯Ｙ1 through Ｙ7.
    ''' </summary>
    Private Sub Radio通り芯軸名Ｙ_CheckedChanged(sender As Object, e As EventArgs) Handles Radio通り芯Ｙ1.CheckedChanged, Radio通り芯Ｙ2.CheckedChanged, Radio通り芯Ｙ3.CheckedChanged, Radio通り芯Ｙ4.CheckedChanged, Radio通り芯Ｙ5.CheckedChanged, Radio通り芯Ｙ6.CheckedChanged, Radio通り芯Ｙ7.CheckedChanged
        Radio通り芯Ｙ1.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｙ2.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｙ3.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｙ4.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｙ5.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｙ6.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｙ7.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case 1
                Radio通り芯Ｙ1.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radio通り芯Ｙ2.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio通り芯Ｙ3.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio通り芯Ｙ4.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio通り芯Ｙ5.BackColor = Color.FromArgb(192, 255, 255)
            Case 6
                Radio通り芯Ｙ6.BackColor = Color.FromArgb(192, 255, 255)
            Case 7
                Radio通り芯Ｙ7.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    ''' <summary>
    ''' Tags are in the order 左下 = 1, 左上 = 2, 右上 = 3, 右下 = 4. This differs from a clockwise or
    ''' reading order, so a new corner button needs its Tag chosen against these cases.
    ''' </summary>
    Private Sub Radio原点位置_CheckedChanged(sender As Object, e As EventArgs) Handles Radio原点左下.CheckedChanged, Radio原点左上.CheckedChanged, Radio原点右上.CheckedChanged, Radio原点右下.CheckedChanged
        Radio原点左下.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio原点左上.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio原点右上.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio原点右下.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case 1
                Radio原点左下.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radio原点左上.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio原点右上.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio原点右下.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    ''' <summary>
    ''' Master switch for the grid options: the four grid-tone buttons and Check視認性向上 follow its
    ''' state.
    ''' </summary>
    Private Sub Checkグリッド表示_CheckedChanged(sender As Object, e As EventArgs) Handles Checkグリッド表示.CheckedChanged
        If Checkグリッド表示.Checked = True Then
            Radioグリッド淡.Enabled = True
            Radioグリッドやや淡.Enabled = True
            Radioグリッドやや濃.Enabled = True
            Radioグリッド濃.Enabled = True
            Check視認性向上.Enabled = True
            ' Disabling cleared the colors, and re-enabling raises no CheckedChanged on the
            ' children. These lines rebuild the highlight from whichever child is still checked.
            If Radioグリッド淡.Checked = True Then Radioグリッド淡.BackColor = Color.FromArgb(192, 255, 255)
            If Radioグリッドやや淡.Checked = True Then Radioグリッドやや淡.BackColor = Color.FromArgb(192, 255, 255)
            If Radioグリッドやや濃.Checked = True Then Radioグリッドやや濃.BackColor = Color.FromArgb(192, 255, 255)
            If Radioグリッド濃.Checked = True Then Radioグリッド濃.BackColor = Color.FromArgb(192, 255, 255)
            If Check視認性向上.Checked = True Then Check視認性向上.BackColor = Color.FromArgb(192, 255, 255)
        Else
            ' Only Enabled and color change here; the children keep their Checked values, so the
            ' earlier choice returns when the box is checked again.
            Radioグリッド淡.Enabled = False
            Radioグリッドやや淡.Enabled = False
            Radioグリッドやや濃.Enabled = False
            Radioグリッド濃.Enabled = False
            Check視認性向上.Enabled = False
            Radioグリッド淡.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radioグリッドやや淡.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radioグリッドやや濃.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radioグリッド濃.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check視認性向上.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
    End Sub

    ''' <summary>
    ''' Tag 1 is date-and-time printing and Tag 2 is date-only printing, both under Check日時印刷.
    ''' </summary>
    Private Sub Radio日時印刷_CheckedChanged(sender As Object, e As EventArgs) Handles Radio日時印刷.CheckedChanged, Radio日付印刷.CheckedChanged
        Radio日時印刷.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio日付印刷.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case 1
                Radio日時印刷.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radio日付印刷.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    ''' <summary>
    ''' Same enable-and-restore pattern as the grid switch, applied to the two print-format buttons.
    ''' </summary>
    Private Sub Check日時印刷_CheckedChanged(sender As Object, e As EventArgs) Handles Check日時印刷.CheckedChanged
        If Check日時印刷.Checked = True Then
            Radio日時印刷.Enabled = True
            Radio日付印刷.Enabled = True
            ' Restores the highlight lost when the box was last unchecked. This is needed because
            ' re-enabling does not fire the radio handler.
            If Radio日時印刷.Checked = True Then Radio日時印刷.BackColor = Color.FromArgb(192, 255, 255)
            If Radio日付印刷.Checked = True Then Radio日付印刷.BackColor = Color.FromArgb(192, 255, 255)
        Else
            Radio日時印刷.Enabled = False
            Radio日付印刷.Enabled = False
            Radio日時印刷.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio日付印刷.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
    End Sub

    ''' <summary>
    ''' Two-button font group with Tag 1 for ＭＳゴシック and Tag 2 for ＭＳ明朝. There is no enable switch
    ''' for this group.
    ''' </summary>
    Private Sub Radio使用フォント_CheckedChanged(sender As Object, e As EventArgs) Handles RadioＭＳゴシック.CheckedChanged, RadioＭＳ明朝.CheckedChanged
        RadioＭＳゴシック.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioＭＳ明朝.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case 1
                RadioＭＳゴシック.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                RadioＭＳ明朝.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    ''' <summary>
    ''' Tags 3 to 6 equal the number in each button's name, following the same pattern as the
    ''' magnification group.
    ''' </summary>
    Private Sub Radio文字_CheckedChanged(sender As Object, e As EventArgs) Handles Radio文字3.CheckedChanged, Radio文字4.CheckedChanged, Radio文字5.CheckedChanged, Radio文字6.CheckedChanged
        Radio文字3.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio文字4.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio文字5.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio文字6.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case 3
                Radio文字3.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio文字4.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio文字5.BackColor = Color.FromArgb(192, 255, 255)
            Case 6
                Radio文字6.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    ''' <summary>
    ''' Turns the interval box and its two labels on or off together with the auto-save option.
    ''' </summary>
    Private Sub Check自動保存_CheckedChanged(sender As Object, e As EventArgs) Handles Check自動保存.CheckedChanged
        If Check自動保存.Checked = True Then
            Label16.Enabled = True
            Label17.Enabled = True
            ' The box is refilled from JidoHozonTime each time the option is checked. A value
            ' typed before unchecking is therefore lost and replaced by the stored interval.
            Text自動保存時間.Text = CStr(JidoHozonTime)
            Text自動保存時間.Enabled = True
        Else
            Label16.Enabled = False
            Label17.Enabled = False
            ' The empty text while disabled means any code reading this box must check Check自動保存
            ' before converting its text to a number.
            Text自動保存時間.Text = ""
            Text自動保存時間.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enabling the weighting option turns on its labels and radios. It then lets the checked
    ''' standard decide which of GroupBox27 and GroupBox28 is usable.
    ''' </summary>
    Private Sub Check重付け採用_CheckedChanged(sender As Object, e As EventArgs) Handles Check重付け採用.CheckedChanged
        If Check重付け採用.Checked = True Then
            Label25.Enabled = True
            Label26.Enabled = True
            Label27.Enabled = True
            Label28.Enabled = True
            Radio重み旧基準.Enabled = True
            Radio重み新基準.Enabled = True
            ' If neither standard is checked, neither branch runs and both group boxes keep their
            ' current Enabled state.
            If Radio重み旧基準.Checked = True Then
                Radio重み旧基準.BackColor = Color.FromArgb(192, 255, 255)
                GroupBox27.Enabled = True
                GroupBox28.Enabled = False
            ElseIf Radio重み新基準.Checked = True Then
                Radio重み新基準.BackColor = Color.FromArgb(192, 255, 255)
                GroupBox27.Enabled = False
                GroupBox28.Enabled = True
            End If
        Else
            ' When the option is off, both group boxes are disabled regardless of which standard
            ' is checked. The radios keep their Checked values for the next time the option is
            ' turned on.
            Label25.Enabled = False
            Label26.Enabled = False
            Label27.Enabled = False
            Label28.Enabled = False
            Radio重み旧基準.Enabled = False
            Radio重み新基準.Enabled = False
            Radio重み旧基準.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio重み新基準.BackColor = Color.FromKnownColor(KnownColor.Control)
            GroupBox27.Enabled = False
            GroupBox28.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Tag 1 (旧基準) enables GroupBox27 and Tag 2 (新基準) enables GroupBox28, so only one of the two
    ''' boxes is usable at a time. This matches the branches in Check重付け採用.
    ''' </summary>
    Private Sub Radio重み基準_CheckedChanged(sender As Object, e As EventArgs) Handles Radio重み旧基準.CheckedChanged, Radio重み新基準.CheckedChanged
        Radio重み旧基準.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio重み新基準.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' This handler does not look at Check重付け採用. If a radio's check is changed while the option
        ' is off, one group box becomes enabled here even though the option handler disabled both.
        Select Case sender.tag
            Case 1
                Radio重み旧基準.BackColor = Color.FromArgb(192, 255, 255)
                GroupBox27.Enabled = True
                GroupBox28.Enabled = False
            Case 2
                Radio重み新基準.BackColor = Color.FromArgb(192, 255, 255)
                GroupBox27.Enabled = False
                GroupBox28.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Only the coefficient text box follows this check. Its contents are left as they were when it
    ''' is disabled.
    ''' </summary>
    Private Sub Check静岡地震係数_CheckedChanged(sender As Object, e As EventArgs) Handles Check静岡地震係数.CheckedChanged
        If Check静岡地震係数.Checked = True Then
            Text静岡地震係数.Enabled = True
        Else
            Text静岡地震係数.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Unchecking disables the value box and also clears and disables the calculation check.
    ''' Re-checking therefore leaves that calculation option off until it is ticked again.
    ''' </summary>
    Private Sub Check静岡性能ばらつき_CheckedChanged(sender As Object, e As EventArgs) Handles Check静岡性能ばらつき.CheckedChanged
        If Check静岡性能ばらつき.Checked = False Then
            Text静岡性能ばらつき.Enabled = False
            ' Cleared before it is disabled so that a disabled control never keeps a checked
            ' state.
            Check静岡性能ばらつき計算.Checked = False
            Check静岡性能ばらつき計算.Enabled = False
        Else
            Text静岡性能ばらつき.Enabled = True
            Check静岡性能ばらつき計算.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Marks the default wall button with FlatStyle.Popup rather than a back color. Tag n selects
    ''' the button whose name holds 5 × n, so Tag 1 is Radio壁05 and Tag 10 is Radio壁50.
    ''' </summary>
    Private Sub Radio壁入力デフォルトボタン_CheckedChanged(sender As Object, e As EventArgs) Handles Radio壁10.CheckedChanged, Radio壁15.CheckedChanged, Radio壁20.CheckedChanged, Radio壁25.CheckedChanged, Radio壁30.CheckedChanged, Radio壁35.CheckedChanged, Radio壁40.CheckedChanged, Radio壁45.CheckedChanged, Radio壁50.CheckedChanged, Radio壁05.CheckedChanged

        ' All ten are set back to Standard first, so exactly one button keeps Popup after a valid
        ' Tag. An unmatched Tag leaves all ten Standard.
        Radio壁05.FlatStyle = Windows.Forms.FlatStyle.Standard
        Radio壁10.FlatStyle = Windows.Forms.FlatStyle.Standard
        Radio壁15.FlatStyle = Windows.Forms.FlatStyle.Standard
        Radio壁20.FlatStyle = Windows.Forms.FlatStyle.Standard
        Radio壁25.FlatStyle = Windows.Forms.FlatStyle.Standard
        Radio壁30.FlatStyle = Windows.Forms.FlatStyle.Standard
        Radio壁35.FlatStyle = Windows.Forms.FlatStyle.Standard
        Radio壁40.FlatStyle = Windows.Forms.FlatStyle.Standard
        Radio壁45.FlatStyle = Windows.Forms.FlatStyle.Standard
        Radio壁50.FlatStyle = Windows.Forms.FlatStyle.Standard

        ' For example, a Tag of 4 gives 5 × 4 = 20 and selects Radio壁20. The order of the Handles
        ' list plays no part in this mapping.
        Select Case sender.tag
            Case 1
                Radio壁05.FlatStyle = Windows.Forms.FlatStyle.Popup
            Case 2
                Radio壁10.FlatStyle = Windows.Forms.FlatStyle.Popup
            Case 3
                Radio壁15.FlatStyle = Windows.Forms.FlatStyle.Popup
            Case 4
                Radio壁20.FlatStyle = Windows.Forms.FlatStyle.Popup
            Case 5
                Radio壁25.FlatStyle = Windows.Forms.FlatStyle.Popup
            Case 6
                Radio壁30.FlatStyle = Windows.Forms.FlatStyle.Popup
            Case 7
                Radio壁35.FlatStyle = Windows.Forms.FlatStyle.Popup
            Case 8
                Radio壁40.FlatStyle = Windows.Forms.FlatStyle.Popup
            Case 9
                Radio壁45.FlatStyle = Windows.Forms.FlatStyle.Popup
            Case 10
                Radio壁50.FlatStyle = Windows.Forms.FlatStyle.Popup
        End Select

    End Sub

    ''' <summary>
    ''' Two-button group for the N-value calculation method, with Tag 1 for RadioＮ値計算１ and Tag 2 for
    ''' RadioＮ値計算２, following the same reset-then-highlight pattern as the groups above.
    ''' </summary>
    Private Sub RadioＮ値計算１_CheckedChanged(sender As Object, e As EventArgs) Handles RadioＮ値計算１.CheckedChanged, RadioＮ値計算２.CheckedChanged
        RadioＮ値計算１.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioＮ値計算２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case 1
                RadioＮ値計算１.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                RadioＮ値計算２.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

End Class
