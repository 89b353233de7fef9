' Button handlers on the maincad form that fill three rows of wall figures. Row 1 refers to floor
' Kaidate + 1, row 2 to floor Kaidate and row 3 to floor 1. Inner wall length sums the KabetyoData
' segments for that floor whose column 7 equals 2. Area multiplies a length box by a storey height
' and removes openings either by ratio or by a fixed area, and weight multiplies the summed finish
' weights by the area box before calling 建物重量計算. Results pass between handlers only through text
' boxes, so a row's length must be computed before its area and its area before its weight, or the
' later step reads a stale or empty value.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Computes the inner wall length for row 1, the floor numbered Kaidate + 1, from KabetyoData
    ''' rows whose column 0 is that floor and column 7 is 2; columns 1,2 and 4,5 are read as the two
    ''' end points of each segment.
    ''' </summary>
    Private Sub Button内壁長計算1_Click(sender As System.Object, e As System.EventArgs) Handles Button内壁長計算1.Click
        Dim i As Integer = 0
        Dim temp As Single
        Dim Cir As Single
        Dim Kai As Integer = 0

        temp = 0
        Cir = 0
        ' Kaidate 0, 1 or 2 gives floor 1, 2 or 3; if Kai is outside 1 to 3 and no row matches it,
        ' no message is shown and the handler ends at the Exit Sub after the checks.
        Kai = Kaidate + 1

        ' This first pass only checks that at least one matching segment exists; the GoTo skips
        ' the per-floor messages, so the sum below is taken only when there is data.
        For i = 0 To KabetyoCount - 1
            If KabetyoData(i, 0) = Kai And KabetyoData(i, 7) = 2 Then GoTo EndKabetyoChk
        Next i
        If Kai = 3 Then
            MessageBox.Show("３階の内壁ラインが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            If Kai = 2 Then
                MessageBox.Show("２階の内壁ラインが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                If Kai = 1 Then
                    MessageBox.Show("１階の内壁ラインが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
        End If
        Exit Sub

EndKabetyoChk:
        For i = 0 To KabetyoCount - 1
            If KabetyoData(i, 0) = Kai And KabetyoData(i, 7) = 2 Then
                ' Equal Y ends mean a horizontal segment and equal X ends a vertical one, so the
                ' length is the plain coordinate difference; any other segment uses the
                ' Pythagorean distance. A zero-length segment takes the first branch and adds 0.
                If KabetyoData(i, 2) = KabetyoData(i, 5) Then
                    temp += Math.Abs(KabetyoData(i, 1) - KabetyoData(i, 4))
                ElseIf KabetyoData(i, 1) = KabetyoData(i, 4) Then
                    temp += Math.Abs(KabetyoData(i, 2) - KabetyoData(i, 5))
                Else
                    Cir = Math.Sqrt(Math.Abs(KabetyoData(i, 1) - KabetyoData(i, 4)) ^ 2 + Math.Abs(KabetyoData(i, 2) - KabetyoData(i, 5)) ^ 2)
                    temp += Cir
                End If
            End If
        Next i

        ' Divides by 1000 and keeps two decimals, rounding up unless the dropped part is under a
        ' tenth of the last digit: a total of 12345 gives Fix(1234.5 + 0.9) / 100 = 12.35, while
        ' 12340.5 gives Fix(1234.95) / 100 = 12.34.
        temp = Fix(temp / 10 + 0.9) / 100
        Text内壁長1.Text = Format(temp, "0.00")

        ' Row 1 is floor 1 only when Kaidate is 0, and only then is its length also copied to
        ' Textベタ基礎内立長; each of the three length handlers copies in exactly the case where it
        ' computed floor 1.
        If Kaidate = 0 Then
            Textベタ基礎内立長.Text = Format(temp, "0.00")
        End If
    End Sub
    ''' <summary>
    ''' Row 2 length: Kaidate 1 maps to floor 1 and Kaidate 2 to floor 2, the floor below row 1.
    ''' </summary>
    Private Sub Button内壁長計算2_Click(sender As System.Object, e As System.EventArgs) Handles Button内壁長計算2.Click

        Dim i As Integer = 0
        Dim temp As Single
        Dim Cir As Single
        Dim Kai As Integer = 0

        temp = 0
        Cir = 0

        ' For any other Kaidate, Kai stays 0; segments stored with floor 0 would then be summed,
        ' and with none the handler exits at the Exit Sub below without a message.
        If Kaidate = 1 Then
            Kai = 1
        Else
            If Kaidate = 2 Then Kai = 2
        End If

        For i = 0 To KabetyoCount - 1
            If KabetyoData(i, 0) = Kai And KabetyoData(i, 7) = 2 Then GoTo EndKabetyoChk
        Next i
        If Kai = 2 Then
            MessageBox.Show("２階の内壁ラインが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            If Kai = 1 Then
                MessageBox.Show("１階の内壁ラインが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        Exit Sub

EndKabetyoChk:
        For i = 0 To KabetyoCount - 1
            If KabetyoData(i, 0) = Kai And KabetyoData(i, 7) = 2 Then
                If KabetyoData(i, 2) = KabetyoData(i, 5) Then
                    temp += Math.Abs(KabetyoData(i, 1) - KabetyoData(i, 4))
                ElseIf KabetyoData(i, 1) = KabetyoData(i, 4) Then
                    temp += Math.Abs(KabetyoData(i, 2) - KabetyoData(i, 5))
                Else
                    Cir = Math.Sqrt(Math.Abs(KabetyoData(i, 1) - KabetyoData(i, 4)) ^ 2 + Math.Abs(KabetyoData(i, 2) - KabetyoData(i, 5)) ^ 2)
                    temp += Cir
                End If
            End If
        Next i

        ' Same rounding as row 1: the summed distance divided by 1000, kept to two decimals.
        temp = Fix(temp / 10 + 0.9) / 100
        Text内壁長2.Text = Format(temp, "0.00")

        ' Kaidate 1 is the case in which Kai is 1, so the floor-1 length is copied.
        If Kaidate = 1 Then
            Textベタ基礎内立長.Text = Format(temp, "0.00")
        End If
    End Sub
    ''' <summary>
    ''' Row 3 length always uses floor 1, whatever Kaidate holds.
    ''' </summary>
    Private Sub Button内壁長計算3_Click(sender As System.Object, e As System.EventArgs) Handles Button内壁長計算3.Click

        Dim i As Integer = 0
        Dim temp As Single
        Dim Cir As Single
        Dim Kai As Integer = 0

        temp = 0
        Cir = 0
        Kai = 1

        For i = 0 To KabetyoCount - 1
            If KabetyoData(i, 0) = Kai And KabetyoData(i, 7) = 2 Then GoTo EndKabetyoChk
        Next i
        MessageBox.Show("１階の内壁ラインが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub

EndKabetyoChk:
        For i = 0 To KabetyoCount - 1
            If KabetyoData(i, 0) = Kai And KabetyoData(i, 7) = 2 Then
                If KabetyoData(i, 2) = KabetyoData(i, 5) Then
                    temp += Math.Abs(KabetyoData(i, 1) - KabetyoData(i, 4))
                ElseIf KabetyoData(i, 1) = KabetyoData(i, 4) Then
                    temp += Math.Abs(KabetyoData(i, 2) - KabetyoData(i, 5))
                Else
                    Cir = Math.Sqrt(Math.Abs(KabetyoData(i, 1) - KabetyoData(i, 4)) ^ 2 + Math.Abs(KabetyoData(i, 2) - KabetyoData(i, 5)) ^ 2)
                    temp += Cir
                End If
            End If
        Next i

        temp = Fix(temp / 10 + 0.9) / 100
        Text内壁長3.Text = Format(temp, "0.00")

        ' Kaidate 2 is the only case in which row 3 is the floor-1 row, so the copy happens only
        ' then.
        If Kaidate = 2 Then
            Textベタ基礎内立長.Text = Format(temp, "0.00")
        End If
    End Sub
    ''' <summary>
    ''' Outer wall area for row 1, using the height of floor Kaidate + 1 taken from the storey
    ''' height boxes of the 概算必要地耐力 section.
    ''' </summary>
    Private Sub Button外壁面積計算1_Click(sender As System.Object, e As System.EventArgs) Handles Button外壁面積計算1.Click
        Dim Menseki As Single
        Dim temp As Single

        Menseki = 0
        temp = 0

        ' Val returns 0 for blank or non-numeric text, so an empty height box triggers the message
        ' and stops the handler; a Kaidate other than 0 to 2 leaves temp at 0, and the area is
        ' then computed with zero height.
        If Kaidate = 0 Then
            temp = Val(Text地耐力階高１階.Text)
            If temp = 0 Then
                MessageBox.Show("下部「概算必要地耐力」の１階高さが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        Else
            If Kaidate = 1 Then
                temp = Val(Text地耐力階高２階.Text)
                If temp = 0 Then
                    MessageBox.Show("下部「概算必要地耐力」の２階高さが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
            Else
                If Kaidate = 2 Then
                    temp = Val(Text地耐力階高３階.Text)
                    If temp = 0 Then
                        MessageBox.Show("下部「概算必要地耐力」の３階高さが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Checked means openings are given as a ratio of the wall: length 10, ratio 0.25 and
        ' height 2.8 give 10 × 0.75 × 2.8 = 21, stored as 21.00. Otherwise a fixed opening area is
        ' subtracted: 10 × 2.8 − 3.5 = 24.5.
        If Check外壁開口面積率1.Checked = True Then
            ' Multiplying by 100 before Fix keeps two decimals; the + 0.9 lifts any remainder of
            ' at least a tenth of a hundredth to the next hundredth.
            Menseki = Fix(Val(Text外壁長1.Text) * (1 - Val(Text外壁開口率1.Text)) * temp * 100 + 0.9) / 100
        Else
            Menseki = Fix((Val(Text外壁長1.Text) * temp - Val(Text外壁開口面積1.Text)) * 100 + 0.9) / 100
        End If
        Text外壁面積1.Text = Format(Menseki, "0.00")
    End Sub
    ''' <summary>
    ''' Row 2 outer wall area takes the height of floor Kaidate, so Kaidate 0 leaves the height at 0
    ''' with no message.
    ''' </summary>
    Private Sub Button外壁面積計算2_Click(sender As System.Object, e As System.EventArgs) Handles Button外壁面積計算2.Click
        Dim Menseki As Single
        Dim temp As Single

        Menseki = 0
        temp = 0

        If Kaidate = 1 Then
            temp = Val(Text地耐力階高１階.Text)
            If temp = 0 Then
                MessageBox.Show("下部「概算必要地耐力」の１階高さが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        Else
            If Kaidate = 2 Then
                temp = Val(Text地耐力階高２階.Text)
                If temp = 0 Then
                    MessageBox.Show("下部「概算必要地耐力」の２階高さが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
            End If
        End If

        If Check外壁開口面積率2.Checked = True Then
            Menseki = Fix(Val(Text外壁長2.Text) * (1 - Val(Text外壁開口率2.Text)) * temp * 100 + 0.9) / 100
        Else
            Menseki = Fix((Val(Text外壁長2.Text) * temp - Val(Text外壁開口面積2.Text)) * 100 + 0.9) / 100
        End If
        Text外壁面積2.Text = Format(Menseki, "0.00")
    End Sub
    ''' <summary>
    ''' Row 3 always uses the floor-1 height, matching the floor-1 length used for row 3.
    ''' </summary>
    Private Sub Button外壁面積計算3_Click(sender As System.Object, e As System.EventArgs) Handles Button外壁面積計算3.Click
        Dim Menseki As Single
        Dim temp As Single

        Menseki = 0
        temp = 0

        temp = Val(Text地耐力階高１階.Text)
        If temp = 0 Then
            MessageBox.Show("下部「概算必要地耐力」の１階高さが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If Check外壁開口面積率3.Checked = True Then
            Menseki = Fix(Val(Text外壁長3.Text) * (1 - Val(Text外壁開口率3.Text)) * temp * 100 + 0.9) / 100
        Else
            Menseki = Fix((Val(Text外壁長3.Text) * temp - Val(Text外壁開口面積3.Text)) * 100 + 0.9) / 100
        End If
        Text外壁面積3.Text = Format(Menseki, "0.00")
    End Sub
    ''' <summary>
    ''' Inner wall area for row 1 uses the same height selection and rounding as outer wall row 1,
    ''' but it reads Text内壁長1, so the inner length button for that row should be run first.
    ''' </summary>
    Private Sub Button内壁面積計算1_Click(sender As System.Object, e As System.EventArgs) Handles Button内壁面積計算1.Click
        Dim Menseki As Single
        Dim temp As Single

        Menseki = 0
        temp = 0

        If Kaidate = 0 Then
            temp = Val(Text地耐力階高１階.Text)
            If temp = 0 Then
                MessageBox.Show("下部「概算必要地耐力」の１階高さが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        Else
            If Kaidate = 1 Then
                temp = Val(Text地耐力階高２階.Text)
                If temp = 0 Then
                    MessageBox.Show("下部「概算必要地耐力」の２階高さが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
            Else
                If Kaidate = 2 Then
                    temp = Val(Text地耐力階高３階.Text)
                    If temp = 0 Then
                        MessageBox.Show("下部「概算必要地耐力」の３階高さが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' With the ratio option the opening is removed as a fraction of the length; without it
        ' Text内壁開口面積1 is subtracted after multiplying, so an opening area larger than length ×
        ' height gives a negative result.
        If Check内壁開口面積率1.Checked = True Then
            Menseki = Fix(Val(Text内壁長1.Text) * (1 - Val(Text内壁開口率1.Text)) * temp * 100 + 0.9) / 100
        Else
            Menseki = Fix((Val(Text内壁長1.Text) * temp - Val(Text内壁開口面積1.Text)) * 100 + 0.9) / 100
        End If
        Text内壁面積1.Text = Format(Menseki, "0.00")
    End Sub
    ''' <summary>
    ''' Row 2 inner area takes the height of floor Kaidate, as the row 2 outer area handler does.
    ''' </summary>
    Private Sub Button内壁面積計算2_Click(sender As System.Object, e As System.EventArgs) Handles Button内壁面積計算2.Click
        Dim Menseki As Single
        Dim temp As Single

        Menseki = 0
        temp = 0

        If Kaidate = 1 Then
            temp = Val(Text地耐力階高１階.Text)
            If temp = 0 Then
                MessageBox.Show("下部「概算必要地耐力」の１階高さが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        Else
            If Kaidate = 2 Then
                temp = Val(Text地耐力階高２階.Text)
                If temp = 0 Then
                    MessageBox.Show("下部「概算必要地耐力」の２階高さが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
            End If
        End If

        If Check内壁開口面積率2.Checked = True Then
            Menseki = Fix(Val(Text内壁長2.Text) * (1 - Val(Text内壁開口率2.Text)) * temp * 100 + 0.9) / 100
        Else
            Menseki = Fix((Val(Text内壁長2.Text) * temp - Val(Text内壁開口面積2.Text)) * 100 + 0.9) / 100
        End If
        Text内壁面積2.Text = Format(Menseki, "0.00")
    End Sub
    ''' <summary>
    ''' Row 3 inner area always uses the floor-1 height.
    ''' </summary>
    Private Sub Button内壁面積計算3_Click(sender As System.Object, e As System.EventArgs) Handles Button内壁面積計算3.Click
        Dim Menseki As Single
        Dim temp As Single

        Menseki = 0
        temp = 0

        temp = Val(Text地耐力階高１階.Text)
        If temp = 0 Then
            MessageBox.Show("下部「概算必要地耐力」の１階高さが、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If Check内壁開口面積率3.Checked = True Then
            Menseki = Fix(Val(Text内壁長3.Text) * (1 - Val(Text内壁開口率3.Text)) * temp * 100 + 0.9) / 100
        Else
            Menseki = Fix((Val(Text内壁長3.Text) * temp - Val(Text内壁開口面積3.Text)) * 100 + 0.9) / 100
        End If
        Text内壁面積3.Text = Format(Menseki, "0.00")
    End Sub
    ''' <summary>
    ''' Outer wall weight for row 1: the three finish weight boxes are summed and multiplied by the
    ''' area box, so the area must be computed first; blank boxes count as 0.
    ''' </summary>
    Private Sub Button外壁重量計算1_Click(sender As System.Object, e As System.EventArgs) Handles Button外壁重量計算1.Click
        Dim Juryo As Single
        Juryo = 0

        Juryo = (Val(Text外壁仕上重量11.Text) + Val(Text外壁仕上重量12.Text) + Val(Text外壁仕上重量13.Text)) * Val(Text外壁面積1.Text)
        ' Rounds to two decimals in the same way as the areas: 12.341 × 100 = 1234.1, plus 0.9 =
        ' 1235.0, and Fix then / 100 give 12.35.
        Juryo = Fix(Juryo * 100 + 0.9) / 100
        Text外壁重量1.Text = Format(Juryo, "0.00")
        ' The same value goes to both the computed and the adopted weight boxes, so any value
        ' typed into the adopted box is replaced each time this runs.
        Text外壁採用重量1.Text = Format(Juryo, "0.00")

        ' Called only after both weight boxes hold the new value.
        Call 建物重量計算()
    End Sub
    ''' <summary>
    ''' Row 2 weight: Text外壁仕上重量21 to 23 times Text外壁面積2, rounded and written the same way as row 1.
    ''' </summary>
    Private Sub Button外壁重量計算2_Click(sender As System.Object, e As System.EventArgs) Handles Button外壁重量計算2.Click
        Dim Juryo As Single
        Juryo = 0

        Juryo = (Val(Text外壁仕上重量21.Text) + Val(Text外壁仕上重量22.Text) + Val(Text外壁仕上重量23.Text)) * Val(Text外壁面積2.Text)
        Juryo = Fix(Juryo * 100 + 0.9) / 100
        Text外壁重量2.Text = Format(Juryo, "0.00")
        Text外壁採用重量2.Text = Format(Juryo, "0.00")

        Call 建物重量計算()
    End Sub
    ''' <summary>
    ''' Row 3 weight follows the same steps with Text外壁仕上重量31 to 33 and Text外壁面積3.
    ''' </summary>
    Private Sub Button外壁重量計算3_Click(sender As System.Object, e As System.EventArgs) Handles Button外壁重量計算3.Click
        Dim Juryo As Single
        Juryo = 0

        Juryo = (Val(Text外壁仕上重量31.Text) + Val(Text外壁仕上重量32.Text) + Val(Text外壁仕上重量33.Text)) * Val(Text外壁面積3.Text)
        Juryo = Fix(Juryo * 100 + 0.9) / 100
        Text外壁重量3.Text = Format(Juryo, "0.00")
        Text外壁採用重量3.Text = Format(Juryo, "0.00")

        Call 建物重量計算()
    End Sub


End Class
