' Computes building weight totals per storey group and for the foundation from the adopted weights
' typed into the form, copies floor areas into the bearing fields, and derives weight per floor
' area from those two sets. Each method branches first on PTypeChk (1, 2789100 or 1986250000
' select a single-group layout) and otherwise on Kaidate (0, 1 or 2 storeys above ground level
' one). The form's text boxes are the shared state: values are read with Val and written back with
' Format. 建物重量計算 and the area-copy button must fill the 地耐力重量 and 地耐力床面 boxes before the 算定 button
' can produce a ratio.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Groups the weights so that box 1 holds the topmost group and higher-numbered boxes move down
    ''' the building, puts the foundation weight in box 0 and the grand total in 地耐力重量計, then calls
    ''' 建物重量検査1. Example: roof 10, outer wall 20, inner wall 5, floor 15 and slab 30 give "50.00" in
    ''' box 1, "30.00" in box 0 and "80.00" in the total.
    ''' </summary>
    Private Sub 建物重量計算()
        Dim Wsum As Single, Index As Single
        ' Index builds the grand total from the boxes after they are formatted, so it adds values
        ' already rounded to two decimals.
        Wsum = 0 : Index = 0
        '-------< 単位 平家 , ２階建 >-------
        If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
            If Check布基礎概算.Checked = False Then
                Wsum = Val(Text屋根採用重量1.Text) + Val(Text外壁採用重量1.Text) + Val(Text内壁採用重量1.Text) + Val(Text床採用重量1.Text)
                ' Val returns 0 for blank or non-numeric text, so an empty form exits here. An
                ' early exit leaves the earlier total in place and skips 建物重量検査1.
                If Wsum = 0 Then
                    Exit Sub
                Else
                    Text地耐力重量1.Text = Format(Wsum, "0.00")
                End If
                Wsum = Val(Textベタ基礎採用重量.Text)
                Text地耐力重量0.Text = Format(Wsum, "0.00")
                Index = Val(Text地耐力重量1.Text) + Val(Text地耐力重量0.Text)
            Else
                ' With the strip-footing estimate checked, the storey-1 floor weight is left out
                ' and the foundation weight comes from 布基礎合計重 instead of ベタ基礎採用重量.
                Wsum = Val(Text屋根採用重量1.Text) + Val(Text外壁採用重量1.Text) + Val(Text内壁採用重量1.Text)
                If Wsum = 0 Then
                    Exit Sub
                Else
                    Text地耐力重量1.Text = Format(Wsum, "0.00")
                End If
                Wsum = Val(Text布基礎合計重.Text)
                Text地耐力重量0.Text = Format(Wsum, "0.00")
                ' This overwrites the formatted text with Val's number converted to a string, so
                ' 30 shows as "30" rather than "30.00".
                Text地耐力重量0.Text = Val(Text布基礎合計重.Text)
                Index = Val(Text地耐力重量1.Text) + Val(Text地耐力重量0.Text)
            End If
            '-------< 単位 総平家 >-------
        Else
            If Check布基礎概算.Checked = False Then
                ' A Kaidate value other than 0, 1 or 2 matches no branch, so Index stays 0 and the
                ' total shows "0.00".
                If Kaidate = 0 Then '１階建部分
                    Wsum = Val(Text屋根採用重量1.Text) + Val(Text外壁採用重量1.Text) + Val(Text内壁採用重量1.Text) + Val(Text床採用重量1.Text)
                    If Wsum = 0 Then
                        Exit Sub
                    Else
                        Text地耐力重量1.Text = Format(Wsum, "0.00")
                    End If
                    Wsum = Val(Textベタ基礎採用重量.Text)
                    Text地耐力重量0.Text = Format(Wsum, "0.00")
                    Index = Val(Text地耐力重量1.Text) + Val(Text地耐力重量0.Text)
                ElseIf Kaidate = 1 Then  '２階建部分
                    ' For two storeys, group 1 takes both roof weights, the storey-2 walls and
                    ' floor, and balcony 1. Group 2 below takes only the storey-1 walls and floor.
                    Wsum = Val(Text屋根採用重量1.Text) + Val(Text屋根採用重量2.Text) + Val(Text外壁採用重量2.Text) + Val(Text内壁採用重量2.Text) + Val(Text床採用重量2.Text) + Val(Textバル採用重量1.Text)
                    If Wsum = 0 Then
                        Exit Sub
                    Else
                        Text地耐力重量1.Text = Format(Wsum, "0.00")
                    End If
                    Wsum = Val(Text外壁採用重量1.Text) + Val(Text内壁採用重量1.Text) + Val(Text床採用重量1.Text)
                    If Wsum = 0 Then
                        Exit Sub
                    Else
                        Text地耐力重量2.Text = Format(Wsum, "0.00")
                    End If
                    Wsum = Val(Textベタ基礎採用重量.Text)
                    Text地耐力重量0.Text = Format(Wsum, "0.00")
                    Index = Val(Text地耐力重量1.Text) + Val(Text地耐力重量0.Text) + Val(Text地耐力重量2.Text)
                ElseIf Kaidate = 2 Then  '３階建部分
                    ' For three storeys, group 1 takes all three roofs, the storey-3 items and
                    ' balcony 2. Group 2 takes the storey-2 items plus balcony 1, and group 3
                    ' takes the storey-1 items.
                    Wsum = Val(Text屋根採用重量1.Text) + Val(Text屋根採用重量2.Text) + Val(Text屋根採用重量3.Text) + Val(Text外壁採用重量3.Text) + Val(Text内壁採用重量3.Text) + Val(Text床採用重量3.Text) + Val(Textバル採用重量2.Text)
                    If Wsum = 0 Then
                        Exit Sub
                    Else
                        Text地耐力重量1.Text = Format(Wsum, "0.00")
                    End If
                    Wsum = Val(Text外壁採用重量2.Text) + Val(Text内壁採用重量2.Text) + Val(Text床採用重量2.Text) + Val(Textバル採用重量1.Text)
                    If Wsum = 0 Then
                        Exit Sub
                    Else
                        Text地耐力重量2.Text = Format(Wsum, "0.00")
                    End If
                    Wsum = Val(Text外壁採用重量1.Text) + Val(Text内壁採用重量1.Text) + Val(Text床採用重量1.Text)
                    If Wsum = 0 Then
                        Exit Sub
                    Else
                        Text地耐力重量3.Text = Format(Wsum, "0.00")
                    End If
                    Wsum = Val(Textベタ基礎採用重量.Text)
                    Text地耐力重量0.Text = Format(Wsum, "0.00")
                    Index = Val(Text地耐力重量1.Text) + Val(Text地耐力重量0.Text) + Val(Text地耐力重量2.Text) + Val(Text地耐力重量3.Text)
                End If
            Else
                If Kaidate = 0 Then '１階建部分
                    Wsum = Val(Text屋根採用重量1.Text) + Val(Text外壁採用重量1.Text) + Val(Text内壁採用重量1.Text)
                    If Wsum = 0 Then
                        Exit Sub
                    Else
                        Text地耐力重量1.Text = Format(Wsum, "0.00")
                    End If
                    Wsum = Val(Text布基礎合計重.Text)
                    Text地耐力重量0.Text = Format(Wsum, "0.00")
                    Text地耐力重量0.Text = Val(Text布基礎合計重.Text)
                    Index = Val(Text地耐力重量1.Text) + Val(Text地耐力重量0.Text)
                ElseIf Kaidate = 1 Then  '２階建部分
                    ' Unlike the slab case, no floor weight appears in group 1 here, while group 2
                    ' keeps 床採用重量1.
                    Wsum = Val(Text屋根採用重量1.Text) + Val(Text屋根採用重量2.Text) + Val(Text外壁採用重量2.Text) + Val(Text内壁採用重量2.Text) + Val(Textバル採用重量1.Text)
                    If Wsum = 0 Then
                        Exit Sub
                    Else
                        Text地耐力重量1.Text = Format(Wsum, "0.00")
                    End If
                    Wsum = Val(Text外壁採用重量1.Text) + Val(Text内壁採用重量1.Text) + Val(Text床採用重量1.Text)
                    If Wsum = 0 Then
                        Exit Sub
                    Else
                        Text地耐力重量2.Text = Format(Wsum, "0.00")
                    End If
                    Wsum = Val(Text布基礎合計重.Text)
                    Text地耐力重量0.Text = Format(Wsum, "0.00")
                    Index = Val(Text地耐力重量1.Text) + Val(Text地耐力重量0.Text) + Val(Text地耐力重量2.Text)
                ElseIf Kaidate = 2 Then  '３階建部分
                    Wsum = Val(Text屋根採用重量1.Text) + Val(Text屋根採用重量2.Text) + Val(Text屋根採用重量3.Text) + Val(Text外壁採用重量3.Text) + Val(Text内壁採用重量3.Text) + Val(Textバル採用重量2.Text)
                    If Wsum = 0 Then
                        Exit Sub
                    Else
                        Text地耐力重量1.Text = Format(Wsum, "0.00")
                    End If
                    Wsum = Val(Text外壁採用重量2.Text) + Val(Text内壁採用重量2.Text) + Val(Text床採用重量2.Text) + Val(Textバル採用重量1.Text)
                    If Wsum = 0 Then
                        Exit Sub
                    Else
                        Text地耐力重量2.Text = Format(Wsum, "0.00")
                    End If
                    Wsum = Val(Text外壁採用重量1.Text) + Val(Text内壁採用重量1.Text) + Val(Text床採用重量1.Text)
                    If Wsum = 0 Then
                        Exit Sub
                    Else
                        Text地耐力重量3.Text = Format(Wsum, "0.00")
                    End If
                    Wsum = Val(Text布基礎合計重.Text)
                    Text地耐力重量0.Text = Format(Wsum, "0.00")
                    Index = Val(Text地耐力重量1.Text) + Val(Text地耐力重量0.Text) + Val(Text地耐力重量2.Text) + Val(Text地耐力重量3.Text)
                End If
            End If
        End If
        ' This line runs only when every group sum in the chosen branch is non-zero.
        Text地耐力重量計.Text = Format(Index, "0.00")
        建物重量検査1()
    End Sub

    Private Sub Button地耐力重量複写_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力重量複写.Click

    End Sub

    ''' <summary>
    ''' Copies floor areas in reverse order so that each area lines up with its weight group. Storey
    ''' 1 goes to the highest-numbered box. Example for Kaidate = 2: 床面積1 = 100 fills 地耐力床面3 with
    ''' "100.00", and 床面積3 fills 地耐力床面1.
    ''' </summary>
    Private Sub Button地耐力床面積複写_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力床面積複写.Click
        Dim Wsum As Single
        Wsum = 0
        If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then '平家 , ２階建
            Wsum = Val(Text床面積1.Text)
            Text地耐力床面1.Text = Format(Wsum, "0.00")
        Else
            If Kaidate = 0 Then
                Wsum = Val(Text床面積1.Text)
                Text地耐力床面1.Text = Format(Wsum, "0.00")
            ElseIf Kaidate = 1 Then
                Wsum = Val(Text床面積1.Text)
                Text地耐力床面2.Text = Format(Wsum, "0.00")
                Wsum = Val(Text床面積2.Text)
                Text地耐力床面1.Text = Format(Wsum, "0.00")
            ElseIf Kaidate = 2 Then
                Wsum = Val(Text床面積1.Text)
                Text地耐力床面3.Text = Format(Wsum, "0.00")
                Wsum = Val(Text床面積2.Text)
                Text地耐力床面2.Text = Format(Wsum, "0.00")
                Wsum = Val(Text床面積3.Text)
                Text地耐力床面1.Text = Format(Wsum, "0.00")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Divides each weight group by its floor area. The zero checks guard the divisors and stop
    ''' with a warning box before any result is written.
    ''' </summary>
    Private Sub Button地耐力算定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力算定.Click
        Dim Wsum1 As Single, Wsum2 As Single
        Wsum1 = 0 : Wsum2 = 0
        If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then  '-------< 単位 平家 , ２階建 >-------
            If Val(Text地耐力重量1.Text) = 0 Or Val(Text地耐力床面1.Text) = 0 Then
                Call MessageBox.Show("建物重量または床面積が、入力されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Foundation weight is added to group 1 only. Example: (50 + 30) / 20 = 4, shown as
            ' "4.00".
            Wsum1 = (Val(Text地耐力重量1.Text) + Val(Text地耐力重量0.Text)) / Val(Text地耐力床面1.Text)
            Text地耐力平家.Text = Format(Wsum1, "##0.00")
        Else    '-------< 総平家 >-------
            If Kaidate = 0 Then    '１階建部分
                If Val(Text地耐力重量1.Text) = 0 Or Val(Text地耐力床面1.Text) = 0 Then
                    Call MessageBox.Show("建物重量または床面積が、入力されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                Wsum1 = (Val(Text地耐力重量1.Text) + Val(Text地耐力重量0.Text)) / Val(Text地耐力床面1.Text)
                Text地耐力平家.Text = Format(Wsum1, "##0.00")
                ' For a single storey, the second result row is hidden. The two-storey and
                ' three-storey branches show it again.
                Label289.Visible = False
                Text地耐力その他.Visible = False

            ElseIf Kaidate = 1 Then '２階建部分
                If Val(Text地耐力重量1.Text) = 0 Or Val(Text地耐力床面1.Text) = 0 Or Val(Text地耐力重量2.Text) = 0 Or Val(Text地耐力床面2.Text) = 0 Then
                    Call MessageBox.Show("建物重量または床面積が、入力されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                Wsum1 = (Val(Text地耐力重量1.Text) + Val(Text地耐力重量0.Text)) / Val(Text地耐力床面1.Text)
                ' When the top and lower areas are equal, the single-storey result is blanked
                ' rather than shown.
                If Val(Text地耐力床面1.Text) = Val(Text地耐力床面2.Text) Then
                    Text地耐力平家.Text = ""
                Else
                    Text地耐力平家.Text = Format(Wsum1, "##0.00")
                End If
                ' The lower group's load per area is stacked on the upper result. Example: 40 / 20
                ' = 2, plus Wsum1 4, gives "6.00".
                Wsum2 = Val(Text地耐力重量2.Text) / Val(Text地耐力床面2.Text)
                Wsum2 = Wsum2 + Wsum1
                Text地耐力その他.Text = Format(Wsum2, "##0.00")
                ' With no storey-2 roof weight, the result becomes 地耐力重量計 over area 1. That total
                ' comes from 建物重量計算, so that method must have run first. The hidden 平家 controls
                ' are not made visible again anywhere in this method.
                If Val(Text屋根採用重量2.Text) = 0 Then
                    Label290.Visible = False
                    Text地耐力平家.Visible = False
                    Wsum2 = Val(Text地耐力重量計.Text) / Val(Text地耐力床面1.Text)
                    Text地耐力その他.Text = Format(Wsum2, "##0.00")
                End If
                Label289.Visible = True : Text地耐力その他.Visible = True
                Label289.Text = "２階建部分"
            ElseIf Kaidate = 2 Then  '３階建部分
                If Val(Text地耐力重量1.Text) = 0 Or Val(Text地耐力床面1.Text) = 0 Or Val(Text地耐力重量2.Text) = 0 Or Val(Text地耐力床面2.Text) = 0 Or Val(Text地耐力重量3.Text) = 0 Then
                    Call MessageBox.Show("建物重量または床面積が、入力されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                Wsum1 = (Val(Text地耐力重量1.Text) + Val(Text地耐力重量0.Text)) / Val(Text地耐力床面1.Text)
                If Val(Text地耐力床面1.Text) = Val(Text地耐力床面2.Text) Then
                    Text地耐力平家.Text = ""
                Else
                    Text地耐力平家.Text = Format(Wsum1, "##0.00")
                End If
                ' Groups 2 and 3 are both divided by area 2. Area 3 is not used in this ratio.
                Wsum2 = (Val(Text地耐力重量2.Text) + Val(Text地耐力重量3.Text)) / Val(Text地耐力床面2.Text)
                Wsum2 = Wsum2 + Wsum1
                Text地耐力その他.Text = Format(Wsum2, "##0.00")
                ' The storey-3 roof weight decides the fallback here, in the same way as the
                ' storey-2 roof in the two-storey branch.
                If Val(Text屋根採用重量3.Text) = 0 Then
                    Label290.Visible = False
                    Text地耐力平家.Visible = False
                    Wsum2 = Val(Text地耐力重量計.Text) / Val(Text地耐力床面1.Text)
                    Text地耐力その他.Text = Format(Wsum2, "##0.00")
                End If
                Label289.Visible = True : Text地耐力その他.Visible = True
                Label289.Text = "３階建部分"

            End If
        End If
    End Sub

End Class
