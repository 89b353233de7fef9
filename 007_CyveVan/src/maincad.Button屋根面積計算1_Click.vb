' Shows finish weights picked from the ChitairyokuKankyo table when a finish option is chosen, and
' computes a roof's weight per unit area and its roof area. The weight buttons read only text
' boxes, apply the coefficients and round the result up to two decimals. The area buttons first
' look in the shared MensekiData table for roof outline segments. If any exist, they chain each
' group of segments into a polygon in the form-level TakakuX/TakakuY buffers and add up shoelace
' areas. Otherwise they fall back to the floor areas in 重床面積, chosen by Kaidate. TakakuCount and
' the Takaku arrays are overwritten on every area calculation.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All four options in the group raise this handler. It reads which option is checked, not the
    ''' sender, so it gives the same result whichever event fired. Option 31, 32 or 33 picks a block
    ''' of three consecutive ChitairyokuKankyo entries (40–42, 43–45 or 46–48), shown with two
    ''' decimals. Option 30 returns and leaves the boxes showing their previous values.
    ''' </summary>
    Private Sub Radio外壁仕上3_CheckedChanged(sender As Object, e As EventArgs) Handles Radio外壁仕上30.CheckedChanged, Radio外壁仕上31.CheckedChanged, Radio外壁仕上32.CheckedChanged, Radio外壁仕上33.CheckedChanged
        If Radio外壁仕上31.Checked = True Then
            Text外壁仕上重量31.Text = Format(ChitairyokuKankyo(40), "0.00")
            Text外壁仕上重量32.Text = Format(ChitairyokuKankyo(41), "0.00")
            Text外壁仕上重量33.Text = Format(ChitairyokuKankyo(42), "0.00")
        ElseIf Radio外壁仕上32.Checked = True Then
            Text外壁仕上重量31.Text = Format(ChitairyokuKankyo(43), "0.00")
            Text外壁仕上重量32.Text = Format(ChitairyokuKankyo(44), "0.00")
            Text外壁仕上重量33.Text = Format(ChitairyokuKankyo(45), "0.00")
        ElseIf Radio外壁仕上33.Checked = True Then
            Text外壁仕上重量31.Text = Format(ChitairyokuKankyo(46), "0.00")
            Text外壁仕上重量32.Text = Format(ChitairyokuKankyo(47), "0.00")
            Text外壁仕上重量33.Text = Format(ChitairyokuKankyo(48), "0.00")
        ElseIf Radio外壁仕上30.Checked = True Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Option 11 maps to entries 50–52 and option 12 to 53–55. The other two inner-wall groups read
    ''' the very same entries, so the same choice shows identical weights in every group.
    ''' </summary>
    Private Sub Radio内壁仕上1_CheckedChanged(sender As Object, e As EventArgs) Handles Radio内壁仕上10.CheckedChanged, Radio内壁仕上11.CheckedChanged, Radio内壁仕上12.CheckedChanged

        If Radio内壁仕上11.Checked = True Then
            Text内壁仕上重量11.Text = Format(ChitairyokuKankyo(50), "0.00")
            Text内壁仕上重量12.Text = Format(ChitairyokuKankyo(51), "0.00")
            Text内壁仕上重量13.Text = Format(ChitairyokuKankyo(52), "0.00")
        ElseIf Radio内壁仕上12.Checked = True Then
            Text内壁仕上重量11.Text = Format(ChitairyokuKankyo(53), "0.00")
            Text内壁仕上重量12.Text = Format(ChitairyokuKankyo(54), "0.00")
            Text内壁仕上重量13.Text = Format(ChitairyokuKankyo(55), "0.00")
        ElseIf Radio内壁仕上10.Checked = True Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same index blocks as group 1, written to the group 2 boxes.
    ''' </summary>
    Private Sub Radio内壁仕上2_CheckedChanged(sender As Object, e As EventArgs) Handles Radio内壁仕上20.CheckedChanged, Radio内壁仕上21.CheckedChanged, Radio内壁仕上22.CheckedChanged
        If Radio内壁仕上21.Checked = True Then
            Text内壁仕上重量21.Text = Format(ChitairyokuKankyo(50), "0.00")
            Text内壁仕上重量22.Text = Format(ChitairyokuKankyo(51), "0.00")
            Text内壁仕上重量23.Text = Format(ChitairyokuKankyo(52), "0.00")
        ElseIf Radio内壁仕上22.Checked = True Then
            Text内壁仕上重量21.Text = Format(ChitairyokuKankyo(53), "0.00")
            Text内壁仕上重量22.Text = Format(ChitairyokuKankyo(54), "0.00")
            Text内壁仕上重量23.Text = Format(ChitairyokuKankyo(55), "0.00")
        ElseIf Radio内壁仕上20.Checked = True Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same index blocks again, written to the group 3 boxes. Option 30 leaves them untouched.
    ''' </summary>
    Private Sub Radio内壁仕上3_CheckedChanged(sender As Object, e As EventArgs) Handles Radio内壁仕上30.CheckedChanged, Radio内壁仕上31.CheckedChanged, Radio内壁仕上32.CheckedChanged
        If Radio内壁仕上31.Checked = True Then
            Text内壁仕上重量31.Text = Format(ChitairyokuKankyo(50), "0.00")
            Text内壁仕上重量32.Text = Format(ChitairyokuKankyo(51), "0.00")
            Text内壁仕上重量33.Text = Format(ChitairyokuKankyo(52), "0.00")
        ElseIf Radio内壁仕上32.Checked = True Then
            Text内壁仕上重量31.Text = Format(ChitairyokuKankyo(53), "0.00")
            Text内壁仕上重量32.Text = Format(ChitairyokuKankyo(54), "0.00")
            Text内壁仕上重量33.Text = Format(ChitairyokuKankyo(55), "0.00")
        ElseIf Radio内壁仕上30.Checked = True Then
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Floor finishes use entries 60–62 for option 11 and 63–65 for option 12. All three floor
    ''' groups share these entries.
    ''' </summary>
    Private Sub Radio床仕上1_CheckedChanged(sender As Object, e As EventArgs) Handles Radio床仕上10.CheckedChanged, Radio床仕上11.CheckedChanged, Radio床仕上12.CheckedChanged
        If Radio床仕上11.Checked = True Then
            Text床仕上重量11.Text = Format(ChitairyokuKankyo(60), "0.00")
            Text床仕上重量12.Text = Format(ChitairyokuKankyo(61), "0.00")
            Text床仕上重量13.Text = Format(ChitairyokuKankyo(62), "0.00")
        ElseIf Radio床仕上12.Checked = True Then
            Text床仕上重量11.Text = Format(ChitairyokuKankyo(63), "0.00")
            Text床仕上重量12.Text = Format(ChitairyokuKankyo(64), "0.00")
            Text床仕上重量13.Text = Format(ChitairyokuKankyo(65), "0.00")
        ElseIf Radio床仕上10.Checked = True Then
            Exit Sub
        End If
    End Sub

    Private Sub Radio床仕上2_CheckedChanged(sender As Object, e As EventArgs) Handles Radio床仕上20.CheckedChanged, Radio床仕上21.CheckedChanged, Radio床仕上22.CheckedChanged
        If Radio床仕上21.Checked = True Then
            Text床仕上重量21.Text = Format(ChitairyokuKankyo(60), "0.00")
            Text床仕上重量22.Text = Format(ChitairyokuKankyo(61), "0.00")
            Text床仕上重量23.Text = Format(ChitairyokuKankyo(62), "0.00")
        ElseIf Radio床仕上22.Checked = True Then
            Text床仕上重量21.Text = Format(ChitairyokuKankyo(63), "0.00")
            Text床仕上重量22.Text = Format(ChitairyokuKankyo(64), "0.00")
            Text床仕上重量23.Text = Format(ChitairyokuKankyo(65), "0.00")
        ElseIf Radio床仕上20.Checked = True Then
            Exit Sub
        End If
    End Sub

    Private Sub Radio床仕上3_CheckedChanged(sender As Object, e As EventArgs) Handles Radio床仕上30.CheckedChanged, Radio床仕上31.CheckedChanged, Radio床仕上32.CheckedChanged
        If Radio床仕上31.Checked = True Then
            Text床仕上重量31.Text = Format(ChitairyokuKankyo(60), "0.00")
            Text床仕上重量32.Text = Format(ChitairyokuKankyo(61), "0.00")
            Text床仕上重量33.Text = Format(ChitairyokuKankyo(62), "0.00")
        ElseIf Radio床仕上32.Checked = True Then
            Text床仕上重量31.Text = Format(ChitairyokuKankyo(63), "0.00")
            Text床仕上重量32.Text = Format(ChitairyokuKankyo(64), "0.00")
            Text床仕上重量33.Text = Format(ChitairyokuKankyo(65), "0.00")
        ElseIf Radio床仕上30.Checked = True Then
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Computes ((finish weight 11 + load) × slope coefficient + finish weights 12 and 13) × eaves
    ''' coefficient. Val turns blank or non-numeric text into 0, so an empty coefficient box makes
    ''' the whole result 0.
    ''' </summary>
    Private Sub Button屋根単位重量計算1_Click(sender As Object, e As EventArgs) Handles Button屋根単位重量計算1.Click
        Dim TaniJuryou As Single = 0
        TaniJuryou = (Val(Text屋根仕上重量11.Text) + Val(Text屋根積載1.Text)) * Val(Text屋根勾配係数1.Text)
        TaniJuryou = TaniJuryou + Val(Text屋根仕上重量12.Text) + Val(Text屋根仕上重量13.Text)
        TaniJuryou = TaniJuryou * Val(Text軒の出係数1.Text)
        ' Fix(x*100+0.9)/100 moves the value up to the next hundredth unless the excess over the
        ' hundredth is below a tenth of one. For example, 12.341 becomes 1235.0 and gives 12.35,
        ' while 12.3405 becomes 1234.95 and gives 12.34.
        TaniJuryou = Fix(TaniJuryou * 100 + 0.9) / 100
        Text屋根単位重量1.Text = Format(TaniJuryou, "0.00")

    End Sub

    ''' <summary>
    ''' Same formula and rounding as roof 1, using the roof-2 boxes.
    ''' </summary>
    Private Sub Button屋根単位重量計算2_Click(sender As Object, e As EventArgs) Handles Button屋根単位重量計算2.Click
        Dim TaniJuryou As Single = 0
        TaniJuryou = (Val(Text屋根仕上重量21.Text) + Val(Text屋根積載2.Text)) * Val(Text屋根勾配係数2.Text)
        TaniJuryou = TaniJuryou + Val(Text屋根仕上重量22.Text) + Val(Text屋根仕上重量23.Text)
        TaniJuryou = TaniJuryou * Val(Text軒の出係数2.Text)
        TaniJuryou = Fix(TaniJuryou * 100 + 0.9) / 100
        Text屋根単位重量2.Text = Format(TaniJuryou, "0.00")

    End Sub

    ''' <summary>
    ''' Same formula and rounding again, using the roof-3 boxes.
    ''' </summary>
    Private Sub Button屋根単位重量計算3_Click(sender As Object, e As EventArgs) Handles Button屋根単位重量計算3.Click
        Dim TaniJuryou As Single = 0
        TaniJuryou = (Val(Text屋根仕上重量31.Text) + Val(Text屋根積載3.Text)) * Val(Text屋根勾配係数3.Text)
        TaniJuryou = TaniJuryou + Val(Text屋根仕上重量32.Text) + Val(Text屋根仕上重量33.Text)
        TaniJuryou = TaniJuryou * Val(Text軒の出係数3.Text)
        TaniJuryou = Fix(TaniJuryou * 100 + 0.9) / 100
        Text屋根単位重量3.Text = Format(TaniJuryou, "0.00")

    End Sub

    ''' <summary>
    ''' Roof 1 takes MensekiData rows whose columns 0 and 7 are both 4, grouped by the group number
    ''' in column 8, which runs from 1 to KobetuMensekiCount. Only when no such row exists does it
    ''' use a floor area instead.
    ''' </summary>
    Private Sub Button屋根面積計算1_Click(sender As Object, e As EventArgs) Handles Button屋根面積計算1.Click
        Dim j, i, JJ As Integer
        Dim KomoKankei As Double
        Dim Menseki As Double

        j = 0
        i = 0
        JJ = 0
        KomoKankei = 0
        Menseki = 0

        ' This scan only decides which path runs. The first matching row jumps to Radio1, and the
        ' polygons are rebuilt there from the beginning.
        For JJ = 1 To KobetuMensekiCount
            For i = 0 To MensekiCount - 1
                If MensekiData(i, 0) = 4 And MensekiData(i, 7) = 4 And MensekiData(i, 8) = JJ Then

                    GoTo Radio1
                End If
            Next
        Next

        ' With no outline rows, Kaidate 0, 1 or 2 selects floor area 1, 2 or 3. A zero area only
        ' shows a message and leaves the box unchanged. Any other Kaidate value writes nothing.
        If Kaidate = 0 Then

            If 重床面積(1) = 0 Then
                MessageBox.Show("Ｒ階の屋根ラインは、入力されていませんし、" & vbCr & _
                                "１階床面積の入力もされていません。", _
                                "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Ｒ階の屋根ラインは、入力されていませんので、" & vbCr & _
                                "入力済みの１階床面積を採用します。", _
                                "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Menseki = 重床面積(1)
                ' Same round-up-to-hundredths rule as the weight buttons.
                Menseki = Fix(Menseki * 100 + 0.9) / 100

                Text屋根面積1.Text = Format(Menseki, "0.00")
            End If

        ElseIf Kaidate = 1 Then
            If 重床面積(2) = 0 Then
                MessageBox.Show("Ｒ階の屋根ラインは、入力されていませんし、" & vbCr & _
                                "２階床面積の入力もされていません。", _
                                "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Ｒ階の屋根ラインは、入力されていませんので、" & vbCr & _
                                "入力済みの２階床面積を採用します。", _
                                "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Menseki = 重床面積(2)
                Menseki = Fix(Menseki * 100 + 0.9) / 100
                Text屋根面積1.Text = Format(Menseki, "0.00")
            End If

        ElseIf Kaidate = 2 Then
            If 重床面積(3) = 0 Then
                MessageBox.Show("Ｒ階の屋根ラインは、入力されていませんし、" & vbCr & _
                                "３階床面積の入力もされていません。", _
                                "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Ｒ階の屋根ラインは、入力されていませんので、" & vbCr & _
                                "入力済みの３階床面積を採用します。", _
                                "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Menseki = 重床面積(3)
                Menseki = Fix(Menseki * 100 + 0.9) / 100
                Text屋根面積1.Text = Format(Menseki, "0.00")
            End If
        End If
        ' Stops the fallback path from falling through into the polygon code below the label.
        Exit Sub

Radio1:
        For JJ = 1 To KobetuMensekiCount
            ' Index 1 holds the first vertex. After a group's first row, TakakuCount is 3, and
            ' each later row adds only its end point. Start points of later rows are ignored, so
            ' the outline is right only when its rows appear in MensekiData in order around the
            ' shape, each starting where the previous one ended.
            TakakuCount = 1
            KomoKankei = 0
            For i = 0 To MensekiCount - 1
                If MensekiData(i, 0) = 4 And MensekiData(i, 7) = 4 And MensekiData(i, 8) = JJ Then
                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(i, 1)
                        TakakuY(1) = MensekiData(i, 2)
                        TakakuX(2) = MensekiData(i, 4)
                        TakakuY(2) = MensekiData(i, 5)
                        TakakuCount = TakakuCount + 2
                    Else
                        TakakuX(TakakuCount) = MensekiData(i, 4)
                        TakakuY(TakakuCount) = MensekiData(i, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If
            Next
            ' A group with no rows leaves TakakuCount at 1 and adds nothing. Otherwise the last
            ' stored vertex sits at TakakuCount-1.
            If TakakuCount > 1 Then
                ' If the last vertex lies within SakuzuGosa of the first on both axes, it is the
                ' closing point: it is snapped onto the first and dropped from the count.
                ' Otherwise a copy of the first vertex is stored one slot past the end and not
                ' counted. Either way, vertices 1 to TakakuCount-1 are the corners, and the slot
                ' after them holds vertex 1.
                If TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa And TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa And _
                        TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa And TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa Then

                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1
                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                ' Shoelace sum of y(i)·(x(i+1) − x(i−1)), where the first and last corners wrap
                ' around to each other. Example: rows (0,0)→(1000,0)→(1000,1000)→(0,1000)→(0,0)
                ' give four corners. The terms are 0, 0, −1,000,000 and −1,000,000, for a total of
                ' −2,000,000. A single unclosed segment gives 0.
                For i = 1 To TakakuCount - 1
                    If i = 1 Then
                        KomoKankei = (TakakuX(i + 1) - TakakuX(TakakuCount - 1)) * TakakuY(i)
                    ElseIf i = TakakuCount - 1 Then
                        KomoKankei = KomoKankei + (TakakuX(1) - TakakuX(i - 1)) * TakakuY(i)
                    Else
                        KomoKankei = KomoKankei + (TakakuX(i + 1) - TakakuX(i - 1)) * TakakuY(i)
                    End If
                Next
                ' Abs makes each group's area independent of drawing direction. Areas of separate
                ' groups are simply added together.
                Menseki = Menseki + Math.Abs(KomoKankei)
            End If
        Next
        ' The 2,000,000 is the shoelace factor 2 times 1,000,000, which rescales squared
        ' coordinate units. The square above gives 2,000,000 / 2,000,000 = 1.00.
        Menseki = Menseki / 2000000
        Menseki = Fix(Menseki * 100 + 0.9) / 100
        Text屋根面積1.Text = Format(Menseki, "0.00")

    End Sub


    ''' <summary>
    ''' Roof 2 uses Kaidate to set II. With Kaidate 1, it matches rows whose column 0 is 2 and falls
    ''' back to floors 1 and 2. With Kaidate 2, it matches column 0 equal to 3 and falls back to
    ''' floors 2 and 3. Any other Kaidate leaves II at 0, and the fallback then writes nothing.
    ''' </summary>
    Private Sub Button屋根面積計算2_Click(sender As Object, e As EventArgs) Handles Button屋根面積計算2.Click
        Dim j, i, JJ, II As Integer
        Dim KomoKankei As Double
        Dim Menseki As Double

        j = 0
        i = 0
        JJ = 0
        II = 0

        KomoKankei = 0
        Menseki = 0

        If Kaidate = 1 Then
            II = 2
        ElseIf Kaidate = 2 Then
            II = 3
        End If
        ' Column 7 must still be 4 and column 8 is again the group number. Only the value matched
        ' in column 0 differs from roof 1.
        For JJ = 1 To KobetuMensekiCount
            For i = 0 To MensekiCount - 1
                If MensekiData(i, 0) = II And MensekiData(i, 7) = 4 And MensekiData(i, 8) = JJ Then
                    GoTo Radio1
                End If
            Next
        Next

        If II = 3 Then

            If 重床面積(2) = 0 And 重床面積(3) = 0 Then
                MessageBox.Show("２階の屋根ラインは、入力されていませんし、" & vbCr & _
                                "２～３階床面積の入力もされていません。", _
                                "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' The exposed roof is the lower floor area minus the floor above. It is treated as
                ' missing only when both are 0; a difference of 0 or less sets the box to 0.00.
                Menseki = Val(重床面積(2)) - Val(重床面積(3))
                If Menseki <= 0 Then
                    MessageBox.Show("２階と３階が同じ面積なので、屋根面積は存在しません。", _
                                    "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' The zero-or-negative case writes 0.00 directly, skipping the rounding step.
                    Text屋根面積2.Text = "0.00"
                Else
                    MessageBox.Show("２階の屋根ラインは、入力されていませんので、" & vbCr & _
                                    "入力済みの２階－３階床面積を採用します。", _
                                    "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Rounds the positive difference up to hundredths, the same way as the other
                    ' results.
                    Menseki = Fix(Menseki * 100 + 0.9) / 100
                    Text屋根面積2.Text = Format(Menseki, "0.00")
                End If

            End If
        ElseIf II = 2 Then


            ' Same rule for floors 1 and 2. It treats the area as missing only when both are 0.
            If 重床面積(1) = 0 And 重床面積(2) = 0 Then
                MessageBox.Show("１階の屋根ラインは、入力されていませんし、" & vbCr & _
                                "１～２階床面積の入力もされていません。", _
                                "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Menseki = Val(重床面積(1)) - Val(重床面積(2))
                If Menseki <= 0 Then
                    MessageBox.Show("１階と２階が同じ面積なので、屋根面積は存在しません。", _
                                    "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Text屋根面積2.Text = "0.00"
                Else

                    MessageBox.Show("１階の屋根ラインは、入力されていませんので、" & vbCr & _
                                    "入力済みの１階－２階床面積を採用します。", _
                                    "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Menseki = Fix(Menseki * 100 + 0.9) / 100
                    Text屋根面積2.Text = Format(Menseki, "0.00")
                End If

            End If
        End If
        Exit Sub

' Builds, closes and sums the polygons exactly as for roof 1. The only differences are matching
' column 0 against II and writing to Text屋根面積2.
Radio1:
        For JJ = 1 To KobetuMensekiCount
            TakakuCount = 1
            KomoKankei = 0
            For i = 0 To MensekiCount - 1
                If MensekiData(i, 0) = II And MensekiData(i, 7) = 4 And MensekiData(i, 8) = JJ Then
                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(i, 1)
                        TakakuY(1) = MensekiData(i, 2)
                        TakakuX(2) = MensekiData(i, 4)
                        TakakuY(2) = MensekiData(i, 5)
                        TakakuCount = TakakuCount + 2
                    Else
                        TakakuX(TakakuCount) = MensekiData(i, 4)
                        TakakuY(TakakuCount) = MensekiData(i, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If
            Next
            If TakakuCount > 1 Then
                If TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa And TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa And _
                      TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa And TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa Then

                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1
                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                For i = 1 To TakakuCount - 1
                    If i = 1 Then
                        KomoKankei = (TakakuX(i + 1) - TakakuX(TakakuCount - 1)) * TakakuY(i)
                    ElseIf i = TakakuCount - 1 Then
                        KomoKankei = KomoKankei + (TakakuX(1) - TakakuX(i - 1)) * TakakuY(i)
                    Else
                        KomoKankei = KomoKankei + (TakakuX(i + 1) - TakakuX(i - 1)) * TakakuY(i)
                    End If
                Next
                Menseki = Menseki + Math.Abs(KomoKankei)
            End If
        Next
        ' Same scaling and rounding as roof 1. Menseki starts at 0 here because the fallback
        ' branch, which assigns it, is never reached on this path.
        Menseki = Menseki / 2000000
        Menseki = Fix(Menseki * 100 + 0.9) / 100
        Text屋根面積2.Text = Format(Menseki, "0.00")
    End Sub
End Class
