' Computes strip-foundation bearing values from weights, floor areas, foundation lengths and a
' base width typed into the form, and fills weights and coefficients into text boxes when radio
' buttons change. The button handler first derives TKA, the floor-1 weight per area. PTypeChk or
' Kaidate then chooses a one-storey calculation, or a two- or three-storey one that splits the
' load between the part of floor 1 outside floor 2 and the stacked part. Several results are
' written to text boxes and read back, so later steps use the two-decimal displayed values. The
' radio handlers copy ChitairyokuKankyo entries or fixed coefficients into text boxes and never
' call the button handler.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Runs top to bottom and writes each result as soon as it is known. Any Exit Sub after the
    ''' first check leaves results already written on screen, alongside older values in the boxes
    ''' not yet reached. PTypeChk and Kaidate must hold their values before the click. A Kaidate
    ''' value other than 0, 1 or 2 (with no matching PTypeChk) gets only the TKA step.
    ''' </summary>
    Private Sub Button布地耐力算定_Click(sender As Object, e As EventArgs) Handles Button布地耐力算定.Click


        ' WD is a scratch value reused for each result in turn. WD2 and WD3 are only zeroed.
        Dim WD, WD2, WD3 As Single
        Dim TKA As Single

        WD = 0.0
        WD2 = 0.0
        WD3 = 0.0


        '地耐力
        If Val(Text地耐力重量1.Text) = 0 Or Val(Text地耐力床面1.Text) = 0 Then
            MessageBox.Show("建物重量または床面積が、入力されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        '布基礎 1階は採用布基礎の重量を使用
        If Val(Text地耐力床面1.Text) > 0 Then
            TKA = CSng(Val(Text地耐力重量1.Text) / Val(Text地耐力床面1.Text))
            ' Adds 0.9 hundredths and then truncates, so a value rounds up only when what lies
            ' past the second decimal is at least 0.001. For example, 1.234 gives 124.3, Fix gives
            ' 124, result 1.24. But 1.2305 gives 123.95, Fix gives 123, result 1.23.
            TKA = CSng(Fix(TKA * 100 + 0.9) / 100)  '小数点第2位表示
            ' The floor-1 average is shown only when floor-1 area exceeds floor-2 area (a blank
            ' floor-2 box counts as 0). TKA itself is still used below in every case.
            If Val(Text地耐力床面1.Text) > Val(Text地耐力床面2.Text) Then  '１階建物全体
                Text布地耐力平家均.Text = Format(TKA, "0.00")  '小数点第3位以降四捨五入
            End If
        End If

        ' These three PTypeChk values take the one-storey calculation whatever Kaidate holds.
        ' Unlike Kaidate 0, they leave the second column's visibility as it was.
        If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
            If Val(Text布基礎平家重.Text) = 0 Or Val(Text布基礎平家長.Text) = 0 Or Val(Text布基礎ベース巾.Text) = 0 Then
                MessageBox.Show("建物重量または基礎長・基礎巾が、入力されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            WD = 0
            ' The load for the whole building is the floor-1 weight plus the one-storey foundation
            ' weight.
            WD = CSng(Val(Text地耐力重量1.Text) + Val(Text布基礎平家重.Text))
            Text布地耐力平家重.Text = Format(WD, "0.00")  '小数点第3位以降四捨五入
            Text布地耐力平家長.Text = Format(Val(Text布基礎平家長.Text), "0.00")  '小数点第3位以降四捨五入
            WD = 0
            ' Reads the two boxes just formatted, so the division uses their two-decimal text. For
            ' example, weight 100, length 20 and base width 0.45 give 100 / 9 = 11.111, which step
            ' 41 turns into 11.12.
            WD = CSng(Val(Text布地耐力平家重.Text) / (Val(Text布地耐力平家長.Text) * Val(Text布基礎ベース巾.Text)))
            WD = CSng(Fix(WD * 100 + 0.9) / 100)  '小数点第2位表示
            Text布必要地耐力平家.Text = Format(WD, "0.00")  '小数点第3位以降四捨五入
        ElseIf Kaidate = 0 Then
            If Val(Text布基礎平家重.Text) = 0 Or Val(Text布基礎平家長.Text) = 0 Or Val(Text布基礎ベース巾.Text) = 0 Then
                MessageBox.Show("建物重量または基礎長・基礎巾が、入力されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            WD = 0
            WD = CSng(Val(Text地耐力重量1.Text) + Val(Text布基礎平家重.Text))
            Text布地耐力平家重.Text = Format(WD, "0.00")  '小数点第3位以降四捨五入
            Text布地耐力平家長.Text = Format(Val(Text布基礎平家長.Text), "0.00")  '小数点第3位以降四捨五入
            WD = 0
            WD = CSng(Val(Text布地耐力平家重.Text) / (Val(Text布地耐力平家長.Text) * Val(Text布基礎ベース巾.Text)))
            WD = CSng(Fix(WD * 100 + 0.9) / 100)  '小数点第2位表示
            Text布必要地耐力平家.Text = Format(WD, "0.00")  '小数点第3位以降四捨五入
            Label287.Visible = False
            Text布地耐力その他均.Visible = False
            Text布地耐力その他重.Visible = False
            Text布地耐力その他長.Visible = False
            Text布必要地耐力その他.Visible = False
        ElseIf Kaidate = 1 Then
            '２階建て地耐力
            If Val(Text地耐力床面1.Text) = Val(Text地耐力床面2.Text) Then
                Text布地耐力平家均.Text = ""
                Text布地耐力平家重.Text = ""
                Text布地耐力平家長.Text = ""
                Text布必要地耐力平家.Text = ""
                WD = 0
                ' A floor-2 area of zero or less leaves WD at 0, so 0.00 is shown rather than
                ' dividing by zero.
                If Val(Text地耐力床面2.Text) > 0 Then
                    WD = CSng(Val(Text地耐力重量2.Text) / Val(Text地耐力床面2.Text) + TKA)
                End If
                WD = CSng(Fix(WD * 100 + 0.9) / 100)  '小数点第2位表示
                Text布地耐力その他均.Text = Format(WD, "0.00")  '小数点第3以降四捨五入
            Else
                ' The one-storey foundation inputs are demanded only when the two areas differ.
                ' The equal-area branch never reads them.
                If Val(Text布基礎平家重.Text) = 0 Or Val(Text布基礎平家長.Text) = 0 Or Val(Text布基礎ベース巾.Text) = 0 Then
                    MessageBox.Show("建物重量または基礎長・基礎巾が、入力されていません。" + vbCr + vbCr + "建物重量の関係欄を、入力して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                WD = 0
                If Val(Text地耐力床面2.Text) > 0 Then
                    WD = CSng(Val(Text地耐力重量2.Text) / Val(Text地耐力床面2.Text) + TKA)
                End If
                WD = CSng(Fix(WD * 100 + 0.9) / 100)  '小数点第2位表示
                Text布地耐力その他均.Text = Format(WD, "0.00")  '小数点第3以降四捨五入
                ' When floor-1 area is smaller than floor-2 area, nothing here writes the
                ' one-storey boxes, so they keep whatever text they held before.
                If Val(Text地耐力床面1.Text) > Val(Text地耐力床面2.Text) Then  '１階建物全体
                    WD = 0
                    ' TKA times the area difference is the floor-1 load outside the floor-2
                    ' footprint, and the one-storey foundation weight is added to it. For example,
                    ' 1.24 × (80 − 50) + 20 = 57.2.
                    WD = CSng((TKA * (Val(Text地耐力床面1.Text) - Val(Text地耐力床面2.Text))) + Val(Text布基礎平家重.Text))
                    Text布地耐力平家重.Text = Format(WD, "0.00")  '小数点第3位以降四捨五入
                    Text布地耐力平家長.Text = Format(Val(Text布基礎平家長.Text), "0.00")  '小数点第3位以降四捨五入
                    WD = 0
                    WD = CSng(Val(Text布地耐力平家重.Text) / (Val(Text布地耐力平家長.Text) * Val(Text布基礎ベース巾.Text)))
                    WD = CSng(Fix(WD * 100 + 0.9) / 100)  '小数点第2位表示
                    Text布必要地耐力平家.Text = Format(WD, "0.00")  '小数点第3位以降四捨五入
                End If
            End If
            '布２階重
            If Val(Text布基礎２階重.Text) = 0 Or Val(Text布基礎２階長.Text) = 0 Or Val(Text布基礎ベース巾.Text) = 0 Then
                MessageBox.Show("建物重量または基礎長・基礎巾が、入力されていません。" + vbCr + vbCr + "建物重量の関係欄を、入力して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If Val(Text地耐力床面2.Text) > 0 Then
                ' The stacked part carries floor 1 under it (TKA × floor-2 area), plus the floor-2
                ' weight, plus the second foundation weight. For example, 1.24 × 50 + 60 + 25 =
                ' 147.
                WD = CSng(TKA * Val(Text地耐力床面2.Text) + Val(Text地耐力重量2.Text) + Val(Text布基礎２階重.Text))
            End If
            WD = CSng(Fix(WD * 100 + 0.9) / 100)  '小数点第2位表示
            Text布地耐力その他重.Text = Format(WD, "0.00")  '小数点第3位以降四捨五入
            Text布地耐力その他長.Text = Format(Val(Text布基礎２階長.Text), "0.00")  '小数点第3位以降四捨五入
            WD = 0
            ' As in the one-storey step, the numerator and length are read back from their
            ' formatted boxes before dividing by length × base width.
            WD = CSng(Val(Text布地耐力その他重.Text) / (Val(Text布地耐力その他長.Text) * Val(Text布基礎ベース巾.Text)))
            WD = CSng(Fix(WD * 100 + 0.9) / 100)  '小数点第2位表示
            Text布必要地耐力その他.Text = Format(WD, "0.00")  '小数点第3位以降四捨五入
            ' The one-storey column is hidden when Text屋根採用重量2 is zero. This method never makes
            ' those controls visible again.
            If Val(Text屋根採用重量2.Text) = 0 Then
                Label285.Visible = False
                Text布地耐力平家均.Visible = False
                Text布地耐力平家重.Visible = False
                Text布地耐力平家長.Visible = False
                Text布必要地耐力平家.Visible = False
            End If
            ' The second column is always shown at the end of this path and relabelled for the
            ' two-storey part.
            Label287.Visible = True
            Label287.Text = "２階建部分"
            Text布地耐力その他均.Visible = True
            Text布地耐力その他重.Visible = True
            Text布地耐力その他長.Visible = True
            Text布必要地耐力その他.Visible = True
        ElseIf Kaidate = 2 Then
            '３階建て地耐力
            If Val(Text地耐力床面1.Text) = Val(Text地耐力床面2.Text) Then
                Text布地耐力平家均.Text = ""
                Text布地耐力平家重.Text = ""
                Text布地耐力平家長.Text = ""
                Text布必要地耐力平家.Text = ""
                WD = 0
                If Val(Text地耐力床面2.Text) > 0 Then
                    WD = CSng((Val(Text地耐力重量2.Text) + Val(Text地耐力重量3.Text)) / Val(Text地耐力床面2.Text) + TKA)
                End If
                WD = CSng(Fix(WD * 100 + 0.9) / 100)  '小数点第2位表示
                Text布地耐力その他均.Text = Format(WD, "0.00")  '小数点第3以降四捨五入
            Else
                ' As with two storeys, the one-storey inputs are required only when floor-1 and
                ' floor-2 areas differ.
                If Val(Text布基礎平家重.Text) = 0 Or Val(Text布基礎平家長.Text) = 0 Or Val(Text布基礎ベース巾.Text) = 0 Then
                    MessageBox.Show("建物重量または基礎長・基礎巾が、入力されていません。" + vbCr + vbCr + "建物重量の関係欄を、入力して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                WD = 0
                If Val(Text地耐力床面2.Text) > 0 Then
                    ' For three storeys, the floor-2 and floor-3 weights are summed over the
                    ' floor-2 area. The equal-area branch above does the same.
                    WD = CSng((Val(Text地耐力重量2.Text) + Val(Text地耐力重量3.Text)) / Val(Text地耐力床面2.Text) + TKA)
                End If
                WD = CSng(Fix(WD * 100 + 0.9) / 100)  '小数点第2位表示
                Text布地耐力その他均.Text = Format(WD, "0.00")  '小数点第3以降四捨五入
                If Val(Text地耐力床面1.Text) > Val(Text地耐力床面2.Text) Then  '１階建物全体
                    WD = 0
                    If Val(Text地耐力床面1.Text) - Val(Text地耐力床面2.Text) > 0 Then
                        ' Same outside-footprint load as the two-storey path. Floor 3 adds nothing
                        ' here because it sits on the floor-2 footprint.
                        WD = CSng((TKA * (Val(Text地耐力床面1.Text) - Val(Text地耐力床面2.Text))) + Val(Text布基礎平家重.Text))
                    End If
                    Text布地耐力平家重.Text = Format(WD, "0.00")  '小数点第3位以降四捨五入
                    Text布地耐力平家長.Text = Format(Val(Text布基礎平家長.Text), "0.00")  '小数点第3位以降四捨五入
                    WD = 0
                    WD = CSng(Val(Text布地耐力平家重.Text) / (Val(Text布地耐力平家長.Text) * Val(Text布基礎ベース巾.Text)))
                    WD = CSng(Fix(WD * 100 + 0.9) / 100)  '小数点第2位表示
                    Text布必要地耐力平家.Text = Format(WD, "0.00")  '小数点第3位以降四捨五入
                End If
            End If
            '布２階重
            If Val(Text布基礎２階重.Text) = 0 Or Val(Text布基礎２階長.Text) = 0 Or Val(Text布基礎ベース巾.Text) = 0 Then
                MessageBox.Show("建物重量または基礎長・基礎巾が、入力されていません。" + vbCr + vbCr + "建物重量の関係欄を、入力して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If Val(Text地耐力床面2.Text) > 0 Then
                ' The stacked load adds both upper-floor weights. For example, 1.24 × 50 + 60 + 40
                ' + 25 = 187.
                WD = CSng(TKA * Val(Text地耐力床面2.Text) + Val(Text地耐力重量2.Text) + Val(Text地耐力重量3.Text) + Val(Text布基礎２階重.Text))
            End If
            WD = CSng(Fix(WD * 100 + 0.9) / 100)  '小数点第2位表示
            Text布地耐力その他重.Text = Format(WD, "0.00")  '小数点第3位以降四捨五入
            Text布地耐力その他長.Text = Format(Val(Text布基礎２階長.Text), "0.00")  '小数点第3位以降四捨五入
            WD = 0
            WD = CSng(Val(Text布地耐力その他重.Text) / (Val(Text布地耐力その他長.Text) * Val(Text布基礎ベース巾.Text)))
            WD = CSng(Fix(WD * 100 + 0.9) / 100)  '小数点第2位表示
            Text布必要地耐力その他.Text = Format(WD, "0.00")  '小数点第3位以降四捨五入
            ' For three storeys the hide test reads Text屋根採用重量3 instead of the floor-2 box.
            If Val(Text屋根採用重量3.Text) = 0 Then
                Label285.Visible = False
                Text布地耐力平家均.Visible = False
                Text布地耐力平家重.Visible = False
                Text布地耐力平家長.Visible = False
                Text布必要地耐力平家.Visible = False
            End If
            Label287.Visible = True
            Label287.Text = "３階建部分"
            Text布地耐力その他均.Visible = True
            Text布地耐力その他重.Visible = True
            Text布地耐力その他長.Visible = True
            Text布必要地耐力その他.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button being unchecked and for the one being checked. The
    ''' If chain reads current Checked states, so either event writes the values for the checked
    ''' button. Options 1 to 4 each copy three consecutive ChitairyokuKankyo entries, from 10–12 up
    ''' to 19–21.
    ''' </summary>
    Private Sub Radio屋根仕上1_CheckedChanged(sender As Object, e As EventArgs) Handles Radio屋根仕上14.CheckedChanged, Radio屋根仕上13.CheckedChanged, Radio屋根仕上12.CheckedChanged, Radio屋根仕上11.CheckedChanged, Radio屋根仕上10.CheckedChanged
        '１階
        If Radio屋根仕上11.Checked = True Then
            Text屋根仕上重量11.Text = Format(ChitairyokuKankyo(10), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量12.Text = Format(ChitairyokuKankyo(11), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量13.Text = Format(ChitairyokuKankyo(12), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio屋根仕上12.Checked = True Then
            Text屋根仕上重量11.Text = Format(ChitairyokuKankyo(13), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量12.Text = Format(ChitairyokuKankyo(14), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量13.Text = Format(ChitairyokuKankyo(15), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio屋根仕上13.Checked = True Then
            Text屋根仕上重量11.Text = Format(ChitairyokuKankyo(16), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量12.Text = Format(ChitairyokuKankyo(17), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量13.Text = Format(ChitairyokuKankyo(18), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio屋根仕上14.Checked = True Then
            Text屋根仕上重量11.Text = Format(ChitairyokuKankyo(19), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量12.Text = Format(ChitairyokuKankyo(20), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量13.Text = Format(ChitairyokuKankyo(21), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio屋根仕上10.Checked = True Then
            ' Option 0 writes nothing, so the three boxes keep their previous text, whether typed
            ' or left from an earlier option.
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Uses the same ChitairyokuKankyo entries as the floor-1 handler, so every floor picks from
    ''' one shared set of values.
    ''' </summary>
    Private Sub Radio屋根仕上2_CheckedChanged(sender As Object, e As EventArgs) Handles Radio屋根仕上24.CheckedChanged, Radio屋根仕上23.CheckedChanged, Radio屋根仕上22.CheckedChanged, Radio屋根仕上21.CheckedChanged, Radio屋根仕上20.CheckedChanged
        'その他階
        If Radio屋根仕上21.Checked = True Then
            Text屋根仕上重量21.Text = Format(ChitairyokuKankyo(10), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量22.Text = Format(ChitairyokuKankyo(11), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量23.Text = Format(ChitairyokuKankyo(12), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio屋根仕上22.Checked = True Then
            Text屋根仕上重量21.Text = Format(ChitairyokuKankyo(13), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量22.Text = Format(ChitairyokuKankyo(14), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量23.Text = Format(ChitairyokuKankyo(15), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio屋根仕上23.Checked = True Then
            Text屋根仕上重量21.Text = Format(ChitairyokuKankyo(16), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量22.Text = Format(ChitairyokuKankyo(17), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量23.Text = Format(ChitairyokuKankyo(18), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio屋根仕上24.Checked = True Then
            Text屋根仕上重量21.Text = Format(ChitairyokuKankyo(19), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量22.Text = Format(ChitairyokuKankyo(20), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量23.Text = Format(ChitairyokuKankyo(21), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio屋根仕上20.Checked = True Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same mapping again for the third set of boxes. Option 0 likewise leaves them untouched.
    ''' </summary>
    Private Sub Radio屋根仕上3_CheckedChanged(sender As Object, e As EventArgs) Handles Radio屋根仕上34.CheckedChanged, Radio屋根仕上33.CheckedChanged, Radio屋根仕上32.CheckedChanged, Radio屋根仕上31.CheckedChanged, Radio屋根仕上30.CheckedChanged
        'その他階
        If Radio屋根仕上31.Checked = True Then
            Text屋根仕上重量31.Text = Format(ChitairyokuKankyo(10), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量32.Text = Format(ChitairyokuKankyo(11), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量33.Text = Format(ChitairyokuKankyo(12), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio屋根仕上32.Checked = True Then
            Text屋根仕上重量31.Text = Format(ChitairyokuKankyo(13), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量32.Text = Format(ChitairyokuKankyo(14), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量33.Text = Format(ChitairyokuKankyo(15), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio屋根仕上33.Checked = True Then
            Text屋根仕上重量31.Text = Format(ChitairyokuKankyo(16), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量32.Text = Format(ChitairyokuKankyo(17), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量33.Text = Format(ChitairyokuKankyo(18), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio屋根仕上34.Checked = True Then
            Text屋根仕上重量31.Text = Format(ChitairyokuKankyo(19), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量32.Text = Format(ChitairyokuKankyo(20), "0.00")  '小数点第3位以降四捨五入
            Text屋根仕上重量33.Text = Format(ChitairyokuKankyo(21), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio屋根仕上30.Checked = True Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The coefficient is fixed text rather than a ChitairyokuKankyo lookup. Unlike the finish
    ''' handlers, option 0 writes 1.00, resetting any earlier value.
    ''' </summary>
    Private Sub Radio屋根勾配1_CheckedChanged(sender As Object, e As EventArgs) Handles Radio屋根勾配14.CheckedChanged, Radio屋根勾配13.CheckedChanged, Radio屋根勾配12.CheckedChanged, Radio屋根勾配11.CheckedChanged, Radio屋根勾配10.CheckedChanged
        If Radio屋根勾配11.Checked = True Then
            Text屋根勾配係数1.Text = "1.05"
        ElseIf Radio屋根勾配12.Checked = True Then
            Text屋根勾配係数1.Text = "1.08"
        ElseIf Radio屋根勾配13.Checked = True Then
            Text屋根勾配係数1.Text = "1.12"
        ElseIf Radio屋根勾配14.Checked = True Then
            Text屋根勾配係数1.Text = "1.17"
        ElseIf Radio屋根勾配10.Checked = True Then
            Text屋根勾配係数1.Text = "1.00"
        End If
    End Sub

    Private Sub Radio屋根勾配2_CheckedChanged(sender As Object, e As EventArgs) Handles Radio屋根勾配24.CheckedChanged, Radio屋根勾配23.CheckedChanged, Radio屋根勾配22.CheckedChanged, Radio屋根勾配21.CheckedChanged, Radio屋根勾配20.CheckedChanged
        If Radio屋根勾配21.Checked = True Then
            Text屋根勾配係数2.Text = "1.05"
        ElseIf Radio屋根勾配22.Checked = True Then
            Text屋根勾配係数2.Text = "1.08"
        ElseIf Radio屋根勾配23.Checked = True Then
            Text屋根勾配係数2.Text = "1.12"
        ElseIf Radio屋根勾配24.Checked = True Then
            Text屋根勾配係数2.Text = "1.17"
        ElseIf Radio屋根勾配20.Checked = True Then
            Text屋根勾配係数2.Text = "1.00"
        End If
    End Sub

    Private Sub Radio屋根勾配3_CheckedChanged(sender As Object, e As EventArgs) Handles Radio屋根勾配34.CheckedChanged, Radio屋根勾配33.CheckedChanged, Radio屋根勾配32.CheckedChanged, Radio屋根勾配31.CheckedChanged, Radio屋根勾配30.CheckedChanged
        If Radio屋根勾配31.Checked = True Then
            Text屋根勾配係数3.Text = "1.05"
        ElseIf Radio屋根勾配32.Checked = True Then
            Text屋根勾配係数3.Text = "1.08"
        ElseIf Radio屋根勾配33.Checked = True Then
            Text屋根勾配係数3.Text = "1.12"
        ElseIf Radio屋根勾配34.Checked = True Then
            Text屋根勾配係数3.Text = "1.17"
        ElseIf Radio屋根勾配30.Checked = True Then
            Text屋根勾配係数3.Text = "1.00"
        End If
    End Sub

    ''' <summary>
    ''' The overhang coefficient steps 1.00, 1.20, 1.30, 1.40, 1.50 for options 0 to 4, and option 0
    ''' overwrites the box with 1.00.
    ''' </summary>
    Private Sub Radio軒の出1_CheckedChanged(sender As Object, e As EventArgs) Handles Radio軒の出10.CheckedChanged, Radio軒の出14.CheckedChanged, Radio軒の出13.CheckedChanged, Radio軒の出12.CheckedChanged, Radio軒の出11.CheckedChanged
        If Radio軒の出10.Checked = True Then
            Text軒の出係数1.Text = "1.00"
        ElseIf Radio軒の出11.Checked = True Then
            Text軒の出係数1.Text = "1.20"
        ElseIf Radio軒の出12.Checked = True Then
            Text軒の出係数1.Text = "1.30"
        ElseIf Radio軒の出13.Checked = True Then
            Text軒の出係数1.Text = "1.40"
        ElseIf Radio軒の出14.Checked = True Then
            Text軒の出係数1.Text = "1.50"
        End If
    End Sub

    Private Sub Radio軒の出2_CheckedChanged(sender As Object, e As EventArgs) Handles Radio軒の出20.CheckedChanged, Radio軒の出24.CheckedChanged, Radio軒の出23.CheckedChanged, Radio軒の出22.CheckedChanged, Radio軒の出21.CheckedChanged
        If Radio軒の出20.Checked = True Then
            Text軒の出係数2.Text = "1.00"
        ElseIf Radio軒の出21.Checked = True Then
            Text軒の出係数2.Text = "1.20"
        ElseIf Radio軒の出22.Checked = True Then
            Text軒の出係数2.Text = "1.30"
        ElseIf Radio軒の出23.Checked = True Then
            Text軒の出係数2.Text = "1.40"
        ElseIf Radio軒の出24.Checked = True Then
            Text軒の出係数2.Text = "1.50"
        End If
    End Sub

    Private Sub Radio軒の出3_CheckedChanged(sender As Object, e As EventArgs) Handles Radio軒の出30.CheckedChanged, Radio軒の出34.CheckedChanged, Radio軒の出33.CheckedChanged, Radio軒の出32.CheckedChanged, Radio軒の出31.CheckedChanged
        If Radio軒の出30.Checked = True Then
            Text軒の出係数3.Text = "1.00"
        ElseIf Radio軒の出31.Checked = True Then
            Text軒の出係数3.Text = "1.20"
        ElseIf Radio軒の出32.Checked = True Then
            Text軒の出係数3.Text = "1.30"
        ElseIf Radio軒の出33.Checked = True Then
            Text軒の出係数3.Text = "1.40"
        ElseIf Radio軒の出34.Checked = True Then
            Text軒の出係数3.Text = "1.50"
        End If
    End Sub

    ''' <summary>
    ''' Options 1 to 3 copy ChitairyokuKankyo entries 40–42, 43–45 and 46–48. Option 0 leaves the
    ''' three boxes as they were.
    ''' </summary>
    Private Sub Radio外壁仕上1_CheckedChanged(sender As Object, e As EventArgs) Handles Radio外壁仕上13.CheckedChanged, Radio外壁仕上12.CheckedChanged, Radio外壁仕上11.CheckedChanged, Radio外壁仕上10.CheckedChanged
        '1階
        If Radio外壁仕上11.Checked = True Then
            Text外壁仕上重量11.Text = Format(ChitairyokuKankyo(40), "0.00")  '小数点第3位以降四捨五入
            Text外壁仕上重量12.Text = Format(ChitairyokuKankyo(41), "0.00")  '小数点第3位以降四捨五入
            Text外壁仕上重量13.Text = Format(ChitairyokuKankyo(42), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio外壁仕上12.Checked = True Then
            Text外壁仕上重量11.Text = Format(ChitairyokuKankyo(43), "0.00")  '小数点第3位以降四捨五入
            Text外壁仕上重量12.Text = Format(ChitairyokuKankyo(44), "0.00")  '小数点第3位以降四捨五入
            Text外壁仕上重量13.Text = Format(ChitairyokuKankyo(45), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio外壁仕上13.Checked = True Then
            Text外壁仕上重量11.Text = Format(ChitairyokuKankyo(46), "0.00")  '小数点第3位以降四捨五入
            Text外壁仕上重量12.Text = Format(ChitairyokuKankyo(47), "0.00")  '小数点第3位以降四捨五入
            Text外壁仕上重量13.Text = Format(ChitairyokuKankyo(48), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio外壁仕上10.Checked = True Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Reads the same entries 40–48 as the floor-1 wall handler and writes them into the second set
    ''' of wall boxes.
    ''' </summary>
    Private Sub Radio外壁仕上2_CheckedChanged(sender As Object, e As EventArgs) Handles Radio外壁仕上23.CheckedChanged, Radio外壁仕上22.CheckedChanged, Radio外壁仕上21.CheckedChanged, Radio外壁仕上20.CheckedChanged
        'その他階
        If Radio外壁仕上21.Checked = True Then
            Text外壁仕上重量21.Text = Format(ChitairyokuKankyo(40), "0.00")  '小数点第3位以降四捨五入
            Text外壁仕上重量22.Text = Format(ChitairyokuKankyo(41), "0.00")  '小数点第3位以降四捨五入
            Text外壁仕上重量23.Text = Format(ChitairyokuKankyo(42), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio外壁仕上22.Checked = True Then
            Text外壁仕上重量21.Text = Format(ChitairyokuKankyo(43), "0.00")  '小数点第3位以降四捨五入
            Text外壁仕上重量22.Text = Format(ChitairyokuKankyo(44), "0.00")  '小数点第3位以降四捨五入
            Text外壁仕上重量23.Text = Format(ChitairyokuKankyo(45), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio外壁仕上23.Checked = True Then
            Text外壁仕上重量21.Text = Format(ChitairyokuKankyo(46), "0.00")  '小数点第3位以降四捨五入
            Text外壁仕上重量22.Text = Format(ChitairyokuKankyo(47), "0.00")  '小数点第3位以降四捨五入
            Text外壁仕上重量23.Text = Format(ChitairyokuKankyo(48), "0.00")  '小数点第3位以降四捨五入
        ElseIf Radio外壁仕上20.Checked = True Then
            Exit Sub
        End If
    End Sub
End Class
