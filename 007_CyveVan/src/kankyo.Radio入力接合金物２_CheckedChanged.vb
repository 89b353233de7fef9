' Event handlers for the kankyo settings form keep its option controls visually in step with the
' user's choices, and two buttons add or remove a Windows file association for the ".kkbn"
' extension. Most radio and check handlers first repaint a fixed group of controls in the default
' control color. They then paint one or more of them light cyan (192,255,255), chosen either by
' the sender's Tag or by each control's Checked state. A few handlers also enable, disable, check
' or uncheck other controls, so setting Checked from code raises further CheckedChanged events
' that these handlers must tolerate. The association buttons write or delete keys under
' HKEY_CLASSES_ROOT and fall back to an instructions dialog through On Error GoTo when that fails.
Imports System
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32

Partial Public Class kankyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by the nine joint-hardware radio buttons. It resets them all and highlights the one
    ''' whose Tag matches 1 to 9, in the order listed in the Select below: Tag 1 is Radio仕様２Ｎ065 and
    ''' Tag 9 is Radio仕様２Ｎ56.
    ''' </summary>
    Private Sub Radio入力接合金物２_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Radio仕様２Ｎ065.CheckedChanged, _
Radio仕様２Ｎ10.CheckedChanged, _
Radio仕様２Ｎ14.CheckedChanged, _
Radio仕様２Ｎ16.CheckedChanged, _
Radio仕様２Ｎ18.CheckedChanged, _
Radio仕様２Ｎ28.CheckedChanged, _
Radio仕様２Ｎ37.CheckedChanged, _
Radio仕様２Ｎ47.CheckedChanged, _
Radio仕様２Ｎ56.CheckedChanged

        ' Every button is cleared first so that only one highlight can remain after the Select
        ' below; without this the previously chosen button would stay cyan.
        Radio仕様２Ｎ065.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様２Ｎ10.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様２Ｎ14.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様２Ｎ16.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様２Ｎ18.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様２Ｎ28.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様２Ｎ37.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様２Ｎ47.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様２Ｎ56.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' sender is Object, so Tag is read late-bound and compared with the Integer cases. The
        ' choice rests on which control raised the event, not on whether it became checked or
        ' unchecked, so the highlight ends on whichever button's event runs last. A Tag outside 1
        ' to 9 leaves every button in the default color.
        Select Case sender.tag
            Case 1
                Radio仕様２Ｎ065.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 2
                Radio仕様２Ｎ10.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 3
                Radio仕様２Ｎ14.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 4
                Radio仕様２Ｎ16.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 5
                Radio仕様２Ｎ18.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 6
                Radio仕様２Ｎ28.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 7
                Radio仕様２Ｎ37.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 8
                Radio仕様２Ｎ47.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 9
                Radio仕様２Ｎ56.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End Select

    End Sub

    ''' <summary>
    ''' Unlike the radio handlers, this one ignores sender and recomputes all six check boxes from
    ''' their own Checked state, so it gives the same result whichever box fired and however many
    ''' events arrive.
    ''' </summary>
    Private Sub Check金物記号表示２_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Check仕様２有18.CheckedChanged, Check仕様２有28.CheckedChanged, Check仕様２有37.CheckedChanged, _
    Check仕様２有47.CheckedChanged, Check仕様２有56.CheckedChanged, Check仕様２有56超.CheckedChanged

        ' A checked box turns cyan and shows "有" as its caption; an unchecked one returns to the
        ' control color with an empty caption, so the caption itself signals the state.
        If Check仕様２有18.Checked = True Then
            Check仕様２有18.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Check仕様２有18.Text = "有"
        Else
            Check仕様２有18.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様２有18.Text = ""
        End If

        If Check仕様２有28.Checked = True Then
            Check仕様２有28.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Check仕様２有28.Text = "有"
        Else
            Check仕様２有28.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様２有28.Text = ""
        End If

        If Check仕様２有37.Checked = True Then
            Check仕様２有37.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Check仕様２有37.Text = "有"
        Else
            Check仕様２有37.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様２有37.Text = ""
        End If

        If Check仕様２有47.Checked = True Then
            Check仕様２有47.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Check仕様２有47.Text = "有"
        Else
            Check仕様２有47.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様２有47.Text = ""
        End If

        If Check仕様２有56.Checked = True Then
            Check仕様２有56.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Check仕様２有56.Text = "有"
        Else
            Check仕様２有56.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様２有56.Text = ""
        End If

        If Check仕様２有56超.Checked = True Then
            Check仕様２有56超.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Check仕様２有56超.Text = "有"
        Else
            Check仕様２有56超.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様２有56超.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Tags run in reverse of the numbers in the control names: Tag 1 highlights Radio性能地域係数12 and
    ''' Tag 5 highlights Radio性能地域係数07, so any added coefficient button needs a Tag that fits this
    ''' order.
    ''' </summary>
    Private Sub Radio性能地域係数_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Radio性能地域係数07.CheckedChanged, Radio性能地域係数08.CheckedChanged, Radio性能地域係数09.CheckedChanged, _
    Radio性能地域係数10.CheckedChanged, Radio性能地域係数12.CheckedChanged

        Radio性能地域係数12.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能地域係数10.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能地域係数09.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能地域係数08.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能地域係数07.BackColor = Color.FromKnownColor(KnownColor.Control)

        Select Case sender.tag
            Case 1
                Radio性能地域係数12.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 2
                Radio性能地域係数10.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 3
                Radio性能地域係数09.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 4
                Radio性能地域係数08.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 5
                Radio性能地域係数07.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End Select

    End Sub

    ''' <summary>
    ''' Besides the highlight, this handler switches GroupBox47 and the depth buttons Radio性能積雪10,
    ''' 15 and 20 on or off. Tag 1 is Radio性能積雪一般 and Tag 2 is Radio性能積雪多雪.
    ''' </summary>
    Private Sub Radio性能積雪_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Radio性能積雪多雪.CheckedChanged, Radio性能積雪一般.CheckedChanged

        Radio性能積雪一般.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能積雪多雪.BackColor = Color.FromKnownColor(KnownColor.Control)

        Select Case sender.tag
            Case 1
                Radio性能積雪一般.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
                ' For Tag 1 the depth choice is cleared and locked, so no depth stays selected.
                Me.GroupBox47.Enabled = False
                ' Each of these assignments, when it changes the value, raises
                ' Radio性能積雪深さ_CheckedChanged, which highlights its sender by Tag even while the
                ' sender is being unchecked.
                Radio性能積雪10.Checked = False
                Radio性能積雪15.Checked = False
                Radio性能積雪20.Checked = False
                Radio性能積雪10.Enabled = False
                Radio性能積雪15.Enabled = False
                Radio性能積雪20.Enabled = False
                ' These resets must stay after the unchecks above; they undo the cyan that the
                ' depth handler painted during those nested events.
                Radio性能積雪10.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio性能積雪15.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio性能積雪20.BackColor = Color.FromKnownColor(KnownColor.Control)

            Case 2
                Radio性能積雪多雪.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
                ' For Tag 2 the depth group is re-enabled and depth 10 is forced on, so an earlier
                ' depth choice is not restored.
                Me.GroupBox47.Enabled = True
                ' Setting Checked to True raises the depth handler, which already highlights
                ' Radio性能積雪10 by its Tag.
                Radio性能積雪10.Checked = True
                Radio性能積雪10.Enabled = True
                Radio性能積雪15.Enabled = True
                Radio性能積雪20.Enabled = True
                ' The three checks repaint from the Checked state after the nested events have
                ' run; right after the assignment above, this paints Radio性能積雪10.
                If Radio性能積雪10.Checked = True Then
                    Radio性能積雪10.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
                End If
                If Radio性能積雪15.Checked = True Then
                    Radio性能積雪15.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
                End If
                If Radio性能積雪20.Checked = True Then
                    Radio性能積雪20.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Reached both from user clicks and from the snow handler above when it sets Checked in code.
    ''' Tags 1, 2 and 3 map to depths 10, 15 and 20.
    ''' </summary>
    Private Sub Radio性能積雪深さ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Radio性能積雪10.CheckedChanged, Radio性能積雪15.CheckedChanged, Radio性能積雪20.CheckedChanged

        Radio性能積雪10.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能積雪15.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能積雪20.BackColor = Color.FromKnownColor(KnownColor.Control)

        Select Case sender.tag
            Case 1
                Radio性能積雪10.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 2
                Radio性能積雪15.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 3
                Radio性能積雪20.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End Select

    End Sub

    ''' <summary>
    ''' Nine wind-speed buttons with Tags 1 to 9 in rising order: Tag 1 is Radio性能風速30 and Tag 9 is
    ''' Radio性能風速46, each step adding 2 to the number in the name.
    ''' </summary>
    Private Sub Radio性能基準風速_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Radio性能風速30.CheckedChanged, Radio性能風速32.CheckedChanged, Radio性能風速34.CheckedChanged, _
    Radio性能風速36.CheckedChanged, Radio性能風速38.CheckedChanged, Radio性能風速40.CheckedChanged, _
    Radio性能風速42.CheckedChanged, Radio性能風速44.CheckedChanged, Radio性能風速46.CheckedChanged

        Radio性能風速30.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能風速32.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能風速34.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能風速36.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能風速38.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能風速40.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能風速42.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能風速44.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能風速46.BackColor = Color.FromKnownColor(KnownColor.Control)

        Select Case sender.tag
            Case 1
                Radio性能風速30.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 2
                Radio性能風速32.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 3
                Radio性能風速34.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 4
                Radio性能風速36.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 5
                Radio性能風速38.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 6
                Radio性能風速40.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 7
                Radio性能風速42.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 8
                Radio性能風速44.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 9
                Radio性能風速46.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End Select

    End Sub

    ''' <summary>
    ''' Reads Checked instead of Tag, so the result matches the button actually selected no matter
    ''' which of the two raised the event. If neither is checked, both stay in the control color.
    ''' </summary>
    Private Sub Radio性能床倍率算定_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Radio性能床倍率1.CheckedChanged, Radio性能床倍率2.CheckedChanged

        Radio性能床倍率1.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能床倍率2.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' Because of the ElseIf, if both were checked only Radio性能床倍率1 would be highlighted.
        If Radio性能床倍率1.Checked = True Then
            Radio性能床倍率1.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        ElseIf Radio性能床倍率2.Checked = True Then
            Radio性能床倍率2.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End If

    End Sub

    ''' <summary>
    ''' Same Tag pattern for three buttons: Tags 1, 2 and 3 map to Radio火打面積1, 2 and 3.
    ''' </summary>
    Private Sub Radio火打面積1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Radio火打面積1.CheckedChanged, Radio火打面積2.CheckedChanged, Radio火打面積3.CheckedChanged

        Radio火打面積1.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打面積2.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打面積3.BackColor = Color.FromKnownColor(KnownColor.Control)

        Select Case sender.tag
            Case 1
                Radio火打面積1.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 2
                Radio火打面積2.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 3
                Radio火打面積3.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End Select
    End Sub

    ''' <summary>
    ''' Tag 1 maps to Radio準６１ and Tag 2 to Radio準６２; the order of the Handles list does not matter,
    ''' since only the Tag decides.
    ''' </summary>
    Private Sub Radio面材壁外部_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Radio準６２.CheckedChanged, Radio準６１.CheckedChanged

        Radio準６１.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio準６２.BackColor = Color.FromKnownColor(KnownColor.Control)

        Select Case sender.tag
            Case 1
                Radio準６１.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 2
                Radio準６２.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End Select

    End Sub

    ''' <summary>
    ''' This group uses Tags 3, 4 and 5 rather than starting at 1, following on from Tags 1 and 2 in
    ''' the handler above. A button here tagged 1 or 2 would leave all three uncolored.
    ''' </summary>
    Private Sub Radio面材壁内部_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Radio準６３.CheckedChanged, Radio準６４.CheckedChanged, Radio準６５.CheckedChanged

        Radio準６３.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio準６４.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio準６５.BackColor = Color.FromKnownColor(KnownColor.Control)

        Select Case sender.tag
            Case 3
                Radio準６３.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 4
                Radio準６４.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 5
                Radio準６５.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End Select

    End Sub

    ''' <summary>
    ''' Two text-type choices for DXF output: Tag 1 is RadioDXFＣＡＤ一般 and Tag 2 is RadioDXFＤＲＡＣＡＤ.
    ''' </summary>
    Private Sub RadioDXF文字タイプ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    RadioDXFＣＡＤ一般.CheckedChanged, RadioDXFＤＲＡＣＡＤ.CheckedChanged

        RadioDXFＣＡＤ一般.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioDXFＤＲＡＣＡＤ.BackColor = Color.FromKnownColor(KnownColor.Control)

        Select Case sender.tag
            Case 1
                RadioDXFＣＡＤ一般.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 2
                RadioDXFＤＲＡＣＡＤ.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End Select

    End Sub

    ''' <summary>
    ''' Three confirmation-method buttons, with Tags 1 to 3 matching the digit at the end of each
    ''' name.
    ''' </summary>
    Private Sub RadioＨＡＳＰ確認方法_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    RadioＨＡＳＰ確認１.CheckedChanged, RadioＨＡＳＰ確認２.CheckedChanged, RadioＨＡＳＰ確認３.CheckedChanged

        RadioＨＡＳＰ確認１.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioＨＡＳＰ確認２.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioＨＡＳＰ確認３.BackColor = Color.FromKnownColor(KnownColor.Control)

        Select Case sender.tag
            Case 1
                RadioＨＡＳＰ確認１.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 2
                RadioＨＡＳＰ確認２.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Case 3
                RadioＨＡＳＰ確認３.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End Select

    End Sub

    ''' <summary>
    ''' A single KeyPress filter shared by all the numeric text boxes listed. It only blocks
    ''' keystrokes and never checks the resulting text.
    ''' </summary>
    Private Sub Text数字以外_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
    TextＤＸＦ文字制限.KeyPress, TextＤＸＦ柱幅.KeyPress, TextＤＸＦ筋かい底辺.KeyPress, TextＤＸＦ筋かい高.KeyPress, _
    Text掃出高.KeyPress, Text腰窓大.KeyPress, Text腰窓中.KeyPress, Text小窓高.KeyPress, _
    Text天井１階.KeyPress, Text天井２階.KeyPress, Text天井平家.KeyPress, _
    Text横架１階.KeyPress, Text横架２階.KeyPress, Text横架平家.KeyPress, _
    Text階高１階.KeyPress, Text階高２階.KeyPress, Text階高平家.KeyPress, _
    Text準１倍率.KeyPress, Text準２倍率.KeyPress, Text準３倍率.KeyPress, Text準４倍率.KeyPress, Text準５倍率.KeyPress, _
    Text斜め壁誤差.KeyPress, Text旧基準軽い屋根.KeyPress, Text旧基準重い屋根.KeyPress, Text旧基準一般床.KeyPress, Text新基準軽い屋根.KeyPress, _
    Text新基準重い屋根.KeyPress, Text新基準軽い階床.KeyPress, Text新基準重い階床.KeyPress, Text第１種地盤係数.KeyPress, Text第２種地盤係数.KeyPress, Text第３種地盤係数.KeyPress, _
    Text多雪最深積雪.KeyPress, Text静岡地震係数.KeyPress, Text静岡性能ばらつき.KeyPress, _
    Text自動保存時間.KeyPress, Text表示座標.KeyPress, _
    Textグリッド寸法.KeyPress, Text吸着距離.KeyPress, Text作図誤差.KeyPress, Text制震基点.KeyPress, Text制震高.KeyPress, Text制震幅.KeyPress, Text制震分割.KeyPress

        ' Characters are compared in code-point order, so anything outside "0" to "9" falls into
        ' the inner test. There, backspace and "." pass, and every other key is marked Handled and
        ' never reaches the box. For example, "1.5" is accepted and "-3" loses its minus sign.
        ' "1..2" is also accepted, because the number of dots is not limited.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Registers the ".kkbn" extension with this executable under HKEY_CLASSES_ROOT, after a Yes/No
    ''' prompt whose default button is No.
    ''' </summary>
    Private Sub Button関連付設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button関連付設定.Click

        Dim r As DialogResult = MessageBox.Show("壁Check5のファイルに関連付けします。" & vbCr _
                              & vbCr & "今後、エクスプローラ等で、ファイルを" & vbCr _
                              & "ダブルクリックすることにより、起動します。" & vbCr _
                              & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        ' Choosing No returns before any registry access.
        If r = DialogResult.No Then Return

        ' From here, any runtime error, such as lacking write access to HKEY_CLASSES_ROOT, jumps
        ' to err_push. Keys already written before the failure are left in place.
        On Error GoTo err_push

        Dim rKey As Microsoft.Win32.RegistryKey = Nothing

        Dim Ext As String = ".kkbn"
        Dim Cmd As String
        Dim Str As String
        Dim no As Integer

        ' Builds the open command, wrapping the exe path and %1 each in double quotes so paths
        ' with spaces survive. Example: an executable at C:\Tools\app.exe gives "C:\Tools\app.exe"
        ' "%1", and the shell replaces %1 with the double-clicked file.
        Cmd = """" & Application.ExecutablePath & """ ""%1"""
        ' The program identifier is the product name plus ".0": for a product name X the key is
        ' X.0. The extension key points to it, and the unregister handler deletes the same name,
        ' so both methods must derive it identically.
        Str = Application.ProductName & ".0"
        Dim FileTypeName As String = "CyveVan File"
        Dim Value As String
        Dim AppPath As String
        Dim rKey2 As Microsoft.Win32.RegistryKey
        Dim rKey3 As Microsoft.Win32.RegistryKey
        Dim rKey4 As Microsoft.Win32.RegistryKey

        Value = "open"
        Dim ViewStr As String = "壁Check5 で開く(&O)"
        AppPath = Application.ExecutablePath
        no = 0

        ' HKEY_CLASSES_ROOT\.kkbn gets the identifier as its default value, linking the extension
        ' to the type key written next.
        rKey3 = Microsoft.Win32.Registry.ClassesRoot
        rKey2 = rKey3.CreateSubKey(Ext)
        rKey2.SetValue("", Str)
        rKey2.Close()

        ' rKey3 is the root again, and all following subkeys hang off it. Each opened key is
        ' closed right after its single SetValue.
        rKey3 = Microsoft.Win32.Registry.ClassesRoot
        rKey2 = rKey3.CreateSubKey(Str)
        rKey2.SetValue("", FileTypeName)
        rKey2.Close()

        ' The default value of shell\open is the caption of the context-menu verb; the &O marks
        ' its access key.
        rKey4 = rKey3.CreateSubKey(Str & "\shell\" & Value)
        rKey4.SetValue("", ViewStr)
        rKey4.Close()

        ' The command subkey under the verb holds the line built above, which the shell runs for
        ' the open verb.
        rKey = rKey3.CreateSubKey(Str & "\shell\" & Value & "\command")
        rKey.SetValue("", Cmd)
        rKey.Close()

        ' DefaultIcon takes the form "path,index"; with no = 0 the first icon in the executable is
        ' used, e.g. C:\Tools\app.exe,0.
        rKey2 = rKey3.CreateSubKey(Str & "\DefaultIcon")
        rKey2.SetValue("", AppPath & "," & no.ToString)
        rKey2.Close()

        MessageBox.Show("壁Check5のファイルに関連付けしました。" & vbCr, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Both association buttons are disabled after success, so neither can be pressed again
        ' from this state.
        Button関連付設定.Enabled = False
        Button関連付解除.Enabled = False

        ' Exit Sub keeps the success path from falling into the error label below.
        Exit Sub

' Reached only through On Error; the message tells the user how to restart the program with
' administrator rights and retry.
err_push:
        MessageBox.Show("関連付けの設定を行う場合、" & vbCr _
                      & "「管理者として実行」する必要があります。" & vbCr _
                      & vbCr & "方法" & vbCr _
                      & "１．「壁Check5」を一旦終了します" & vbCr _
                      & "２．「デスクトップのショートカット」または" & vbCr _
                      & "　　「すべてのプログラム」から「壁Check5」を" & vbCr _
                      & "　　探して、右クリック" & vbCr _
                      & "３．表示されるリストから「プロパティ」を左クリック" & vbCr _
                      & "４．表示されたフォームより「互換性」を選択" & vbCr _
                      & "５．「管理者としてこのプログラムを実行する」にチェックを" & vbCr _
                      & "　　付け、下段の「ＯＫ」をクリックして終了" & vbCr _
                      & "６．「デスクトップのショートカット」等から" & vbCr _
                      & "　　「壁Check5」を起動する" & vbCr _
                      & "７．「ユーザーアカウント制御」フォームでは、「はい」を" & vbCr _
                      & "　　クリックする" & vbCr _
                      & "８．起動後、ここの関連付けを実行する" & vbCr _
                      & vbCr & "今後、関連付けに関係なければ、" & vbCr _
                      & "「管理者として実行」する必要はありませんので、" & vbCr _
                      & "上記３番の「プロパティ」４番の「互換性」より「管理者と" & vbCr _
                      & "してこのプログラムを実行する」のチェックを外します。" & vbCr _
                      & vbCr & "詳細は、操作説明書「環境設定」「DARA・Printer」" & vbCr _
                      & "で確認できます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Removes the registry keys written by Button関連付設定_Click, deriving the extension and
    ''' identifier exactly as that method does.
    ''' </summary>
    Private Sub Button関連付解除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button関連付解除.Click

        Dim Ext As String = ".kkbn"
        Dim Str As String = Application.ProductName & ".0"

        Dim r As DialogResult = MessageBox.Show("壁Check5の関連付けを解除します。" & vbCr _
                                & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If r = DialogResult.No Then Return

        On Error GoTo err_push

        ' DeleteSubKeyTree removes the key with all its subkeys. This one-argument form raises if
        ' the key does not exist, so running it when no association is present also ends in the
        ' err_push message. If the first delete succeeds and the second fails, the extension key
        ' is gone while the type key remains.
        Registry.ClassesRoot.DeleteSubKeyTree(Ext)
        Registry.ClassesRoot.DeleteSubKeyTree(Str)

        MessageBox.Show("壁Check5の関連付けを解除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' As in the register method, both buttons end up disabled after success.
        Button関連付設定.Enabled = False
        Button関連付解除.Enabled = False

        Exit Sub
' Shows the same instructions as the register method; only the first line of the text differs.
err_push:

        MessageBox.Show("関連付けの解除を行う場合、" & vbCr _
                      & "「管理者として実行」する必要があります。" & vbCr _
                      & vbCr & "方法" & vbCr _
                      & "１．「壁Check5」を一旦終了します" & vbCr _
                      & "２．「デスクトップのショートカット」または" & vbCr _
                      & "　　「すべてのプログラム」から「壁Check5」を" & vbCr _
                      & "　　探して、右クリック" & vbCr _
                      & "３．表示されるリストから「プロパティ」を左クリック" & vbCr _
                      & "４．表示されたフォームより「互換性」を選択" & vbCr _
                      & "５．「管理者としてこのプログラムを実行する」にチェックを" & vbCr _
                      & "　　付け、下段の「ＯＫ」をクリックして終了" & vbCr _
                      & "６．「デスクトップのショートカット」等から" & vbCr _
                      & "　　「壁Check5」を起動する" & vbCr _
                      & "７．「ユーザーアカウント制御」フォームでは、「はい」を" & vbCr _
                      & "　　クリックする" & vbCr _
                      & "８．起動後、ここの関連付けを実行する" & vbCr _
                      & vbCr & "今後、関連付けに関係なければ、" & vbCr _
                      & "「管理者として実行」する必要はありませんので、" & vbCr _
                      & "上記３番の「プロパティ」４番の「互換性」より「管理者と" & vbCr _
                      & "してこのプログラムを実行する」のチェックを外します。" & vbCr _
                      & vbCr & "詳細は、操作説明書「環境設定」「DARA・Printer」" & vbCr _
                      & "で確認できます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' The three special-wall check boxes keep one rule: if either Check特殊壁偏心率計算 or Check特殊壁充足率計算
    ''' is checked, Check特殊壁Ｎ値計算 must be checked too.
    ''' </summary>
    Private Sub Check特殊壁偏心率計算_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Check特殊壁偏心率計算.CheckedChanged

        If Check特殊壁偏心率計算.Checked = True Then
            If Check特殊壁Ｎ値計算.Checked = False Then
                MessageBox.Show("特殊壁倍率 >5 の場合、偏心率計算でその耐力を" & vbCr & _
                                "採用する場合は、Ｎ値計算も同様にしなければなりません。" & vbCr & _
                                vbCr & "「壁仕様の倍率が５以上の場合、その値でＮ値計算する」" & vbCr & _
                                "にチェックを入れます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' This raises Check特殊壁Ｎ値計算_CheckedChanged, which acts only when that box is
                ' unchecked, so the change stops there without a loop.
                Check特殊壁Ｎ値計算.Checked = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enforces the same rule from the other side: unchecking the N-value box clears both dependent
    ''' boxes after telling the user.
    ''' </summary>
    Private Sub Check特殊壁Ｎ値計算_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Check特殊壁Ｎ値計算.CheckedChanged

        If Check特殊壁Ｎ値計算.Checked = False Then
            ' Or evaluates both operands; either dependent box being checked is enough to trigger
            ' the reset.
            If Check特殊壁偏心率計算.Checked = True Or Check特殊壁充足率計算.Checked = True Then
                MessageBox.Show("特殊壁倍率 >5 の場合、Ｎ値計算でその耐力採用しない" & vbCr & _
                                "場合は、偏心率・充足率計算も同様にしなければなりません。" & vbCr & _
                                vbCr & "「壁仕様の倍率が５以上の場合、その値で偏心率・" & vbCr & _
                                "充足率を計算する」のチェックを外します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' These assignments raise CheckedChanged on handlers that act only when their box
                ' becomes checked, so nothing further happens.
                Check特殊壁偏心率計算.Checked = False
                Check特殊壁充足率計算.Checked = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the eccentricity handler for the sufficiency box. It forces Check特殊壁Ｎ値計算 on, and
    ''' that box's handler does nothing for a True value.
    ''' </summary>
    Private Sub Check特殊壁充足率計算_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Check特殊壁充足率計算.CheckedChanged

        If Check特殊壁充足率計算.Checked = True Then
            If Check特殊壁Ｎ値計算.Checked = False Then
                MessageBox.Show("特殊壁倍率 >5 の場合、充足率計算でその耐力を" & vbCr & _
                                "採用する場合は、Ｎ値計算も同様にしなければなりません。" & vbCr & _
                                vbCr & "「壁仕様の倍率が５以上の場合、その値でＮ値計算する」" & vbCr & _
                                "にチェックを入れます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Check特殊壁Ｎ値計算.Checked = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Check保存方式変更 overrides Check保存方法変更: while it is checked, the second box is disabled and
    ''' cleared, and Label23 is greyed out.
    ''' </summary>
    Private Sub Check保存方式変更_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Check保存方式変更.CheckedChanged

        If Check保存方式変更.Checked = True Then
            Check保存方法変更.Enabled = False
            ' Clearing the box raises Check保存方法変更_CheckedChanged, which also disables Label23, so
            ' the label ends disabled either way.
            Check保存方法変更.Checked = False
            Label23.Enabled = False
        Else
            ' Unchecking re-enables the second box but leaves it unchecked and Label23 disabled;
            ' the label comes back only when the user checks that box.
            Check保存方法変更.Enabled = True
            Label23.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Label23's Enabled state follows Check保存方法変更's Checked state one to one.
    ''' </summary>
    Private Sub Check保存方法変更_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Check保存方法変更.CheckedChanged

        If Check保存方法変更.Checked = True Then
            Label23.Enabled = True
        Else
            Label23.Enabled = False
        End If

    End Sub
End Class
