' Handles keyboard entry, derived totals and change detection for a group of numeric fields on the
' maincad form. Digit-only KeyPress filters pair with Enter and arrow-key handlers that move focus
' through fixed orders. 建物重量検査1 copies seventeen weight fields into TatemonoJ, and 建物重量検査2 later
' compares those fields against that snapshot to set TatemonoJChk and possibly warn. TextChanged
' handlers rebuild Label壁仕倍率計 and LabelＮ値倍率計 from the wall-factor and N-value boxes. A button
' copies Text太陽Ｐ重量 into three load fields that are part of the snapshot.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter picks the first available target in order: Text筋かい面Ｘ３ if visible, else Text筋かい面Ｘ２ when
    ''' Text筋かい面Ｙ２ is visible, else Text筋かい面Ｘ１. Any other character outside 0–9 is dropped unless it
    ''' is backspace or a period. The test runs one keystroke at a time, so a second period is still
    ''' accepted.
    ''' </summary>
    Private Sub Text筋かい面Ｙ１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text筋かい面Ｙ１.KeyPress
        'Enterキー入力により次のコントロールにフォーカスを移す
        If e.KeyChar = Chr(13) Then
            ' Each GoTo T71081 skips the remaining choices. For example, when Ｘ３ is hidden and Ｙ２
            ' is visible, focus lands on Ｘ２ and Ｘ１ is never tried.
            If Text筋かい面Ｘ３.Visible = True Then Text筋かい面Ｘ３.Focus() : GoTo T71081
            If Text筋かい面Ｙ２.Visible = True Then Text筋かい面Ｘ２.Focus() : GoTo T71081
            Text筋かい面Ｘ１.Focus() : GoTo T71081
T71081:
            ' Marking Enter handled keeps the character from reaching the textbox after focus has
            ' moved.
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                'KeyPressイベントをキャンセルする
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arrow keys here are consumed so the caret does not move. Only Down has an effect, going to
    ''' Text屋根重量軽, the top of the 軽 column. Up, Left and Right do nothing in this box.
    ''' </summary>
    Private Sub Text太陽Ｐ重量_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text太陽Ｐ重量.KeyDown

        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text屋根重量軽.Focus() : e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' The six 軽/重 boxes form two parallel columns: 屋根重量, 外壁重量, then 面積採用. Left and Right both jump
    ''' to the same row in the other column. Up from the top row and Down from the bottom row both
    ''' go to Text太陽Ｐ重量.
    ''' </summary>
    Private Sub Text屋根重量軽_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text屋根重量軽.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text太陽Ｐ重量.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text屋根重量重.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text屋根重量重.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text外壁重量軽.Focus() : e.Handled = True
        End Select
    End Sub

    Private Sub Text外壁重量軽_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text外壁重量軽.KeyDown


        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text屋根重量軽.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text外壁重量重.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text外壁重量重.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text面積採用軽.Focus() : e.Handled = True
        End Select
    End Sub

    Private Sub Text面積採用軽_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text面積採用軽.KeyDown


        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text外壁重量軽.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text面積採用重.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text面積採用重.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text太陽Ｐ重量.Focus() : e.Handled = True
        End Select
    End Sub

    Private Sub Text屋根重量重_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text屋根重量重.KeyDown


        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text太陽Ｐ重量.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text屋根重量軽.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text屋根重量軽.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text外壁重量重.Focus() : e.Handled = True
        End Select
    End Sub

    Private Sub Text外壁重量重_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text外壁重量重.KeyDown


        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text屋根重量重.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text外壁重量軽.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text外壁重量軽.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text面積採用重.Focus() : e.Handled = True
        End Select
    End Sub

    Private Sub Text面積採用重_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text面積採用重.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text外壁重量重.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text面積採用軽.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text面積採用軽.Focus() : e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text太陽Ｐ重量.Focus() : e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' These KeyPress handlers share the same digit, backspace and period filter. Enter walks one
    ''' seven-box cycle: 太陽Ｐ重量 → 屋根重量軽 → 外壁重量軽 → 面積採用軽 → 屋根重量重 → 外壁重量重 → 面積採用重, then back to the
    ''' start. Unlike Down, Enter crosses from the bottom of the 軽 column to the top of the 重
    ''' column.
    ''' </summary>
    Private Sub Text太陽Ｐ重量_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text太陽Ｐ重量.KeyPress
        'Enterキー入力により次のコントロールにフォーカスを移す
        If e.KeyChar = Chr(13) Then
            Text屋根重量軽.Focus() : e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                'KeyPressイベントをキャンセルする
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Text屋根重量軽_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text屋根重量軽.KeyPress
        'Enterキー入力により次のコントロールにフォーカスを移す
        If e.KeyChar = Chr(13) Then
            Text外壁重量軽.Focus() : e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                'KeyPressイベントをキャンセルする
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Text外壁重量軽_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text外壁重量軽.KeyPress
        'Enterキー入力により次のコントロールにフォーカスを移す
        If e.KeyChar = Chr(13) Then
            Text面積採用軽.Focus() : e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                'KeyPressイベントをキャンセルする
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Text面積採用軽_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text面積採用軽.KeyPress
        'Enterキー入力により次のコントロールにフォーカスを移す
        If e.KeyChar = Chr(13) Then
            Text屋根重量重.Focus() : e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                'KeyPressイベントをキャンセルする
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Text屋根重量重_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text屋根重量重.KeyPress
        'Enterキー入力により次のコントロールにフォーカスを移す
        If e.KeyChar = Chr(13) Then
            Text外壁重量重.Focus() : e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                'KeyPressイベントをキャンセルする
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Text外壁重量重_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text外壁重量重.KeyPress
        'Enterキー入力により次のコントロールにフォーカスを移す
        If e.KeyChar = Chr(13) Then
            Text面積採用重.Focus() : e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                'KeyPressイベントをキャンセルする
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Text面積採用重_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text面積採用重.KeyPress
        'Enterキー入力により次のコントロールにフォーカスを移す
        If e.KeyChar = Chr(13) Then
            Text太陽Ｐ重量.Focus() : e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                'KeyPressイベントをキャンセルする
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes the snapshot that 建物重量検査2 compares against. Slots 0–13 hold three groups of adopted
    ''' weights and slots 14–16 the three 太陽Ｐ荷重 fields. TatemonoJ must have at least 21 elements.
    ''' </summary>
    Private Sub 建物重量検査1()
        Dim i As Integer

        ' Clearing 0–20 leaves slots 17–20 at zero, since they are never filled below.
        For i = 0 To 20
            TatemonoJ(i) = 0
        Next

        ' Val reads only a leading number, so "12.5kg" stores 12.5 and an empty or non-numeric box
        ' stores 0.
        TatemonoJ(0) = Val(Text屋根採用重量1.Text)
        TatemonoJ(1) = Val(Text外壁採用重量1.Text)
        TatemonoJ(2) = Val(Text内壁採用重量1.Text)
        TatemonoJ(3) = Val(Text床採用重量1.Text)
        TatemonoJ(4) = Val(Textバル採用重量1.Text)
        TatemonoJ(5) = Val(Text屋根採用重量2.Text)
        TatemonoJ(6) = Val(Text外壁採用重量2.Text)
        TatemonoJ(7) = Val(Text内壁採用重量2.Text)
        TatemonoJ(8) = Val(Text床採用重量2.Text)
        TatemonoJ(9) = Val(Textバル採用重量2.Text)
        TatemonoJ(10) = Val(Text屋根採用重量3.Text)
        TatemonoJ(11) = Val(Text外壁採用重量3.Text)
        TatemonoJ(12) = Val(Text内壁採用重量3.Text)
        TatemonoJ(13) = Val(Text床採用重量3.Text)

        TatemonoJ(14) = Val(Text太陽Ｐ荷重1.Text)
        TatemonoJ(15) = Val(Text太陽Ｐ荷重2.Text)
        TatemonoJ(16) = Val(Text太陽Ｐ荷重3.Text)

    End Sub

    ''' <summary>
    ''' Compares each field with its snapshot slot in the same order as 建物重量検査1. If every value
    ''' matches, TatemonoJChk is cleared and nothing is shown. On the first mismatch, control jumps
    ''' to SKIP_A. The snapshot is not refreshed in the warning branch. Each later call therefore
    ''' warns again while the fields differ from the stored values and Text地耐力重量計 is nonzero.
    ''' </summary>
    Private Sub 建物重量検査2()
        If TatemonoJ(0) <> Val(Text屋根採用重量1.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(1) <> Val(Text外壁採用重量1.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(2) <> Val(Text内壁採用重量1.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(3) <> Val(Text床採用重量1.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(4) <> Val(Textバル採用重量1.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(5) <> Val(Text屋根採用重量2.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(6) <> Val(Text外壁採用重量2.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(7) <> Val(Text内壁採用重量2.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(8) <> Val(Text床採用重量2.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(9) <> Val(Textバル採用重量2.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(10) <> Val(Text屋根採用重量3.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(11) <> Val(Text外壁採用重量3.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(12) <> Val(Text内壁採用重量3.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(13) <> Val(Text床採用重量3.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(14) <> Val(Text太陽Ｐ荷重1.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(15) <> Val(Text太陽Ｐ荷重2.Text) Then : GoTo SKIP_A : End If
        If TatemonoJ(16) <> Val(Text太陽Ｐ荷重3.Text) Then : GoTo SKIP_A : End If

        TatemonoJChk = False : Exit Sub
SKIP_A:

        ' A total of zero means there is nothing to invalidate. The change is absorbed silently by
        ' re-taking the snapshot. For example, with the total at 0 and a roof weight changed from
        ' 1.2 to 1.5, the snapshot becomes 1.5 and no warning appears.
        If Val(Text地耐力重量計.Text) = 0 Then
            TatemonoJChk = False
            建物重量検査1()
            Exit Sub
        End If

        ' TatemonoJChk stays True after the warning.
        TatemonoJChk = True
        MessageBox.Show("建物の重量が変更されています。" & vbCr & vbCr & _
                        "概算必要地耐力の「重量計算」を" & vbCr & _
                        "押す必要があります。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
    End Sub


    ''' <summary>
    ''' Runs when any of the three wall-factor boxes or Label壁仕倍率４ changes. It rebuilds both the
    ''' plain total and, when CheckＮ値用倍率 is on, the N-value total.
    ''' </summary>
    Private Sub Text壁仕倍率_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text壁仕倍率３.TextChanged, Text壁仕倍率２.TextChanged, Text壁仕倍率１.TextChanged, Label壁仕倍率４.TextChanged
        Dim PW1 As Single = 0
        Dim PW2 As Single = 0
        Dim PW3 As Single = 0

        ' The plain total always includes Label壁仕倍率４. Example: 2.5 + 1.5 + 1.0 + 0.5 = 5.5, which
        ' shows "5.50" in red because it exceeds 5. A sum of exactly 5 stays black, and a zero sum
        ' blanks the label.
        PW1 = Val(Text壁仕倍率１.Text) + Val(Text壁仕倍率２.Text) + Val(Text壁仕倍率３.Text) + Val(Label壁仕倍率４.Text)
        If PW1 = 0 Then
            Me.Label壁仕倍率計.ForeColor = Color.Black
            Me.Label壁仕倍率計.Text = ""
        Else
            If PW1 > 5 Then
                Me.Label壁仕倍率計.ForeColor = Color.Red
            Else
                Me.Label壁仕倍率計.ForeColor = Color.Black
            End If

            Me.Label壁仕倍率計.Text = Format(PW1, "0.00")
        End If

        'N値用
        If CheckＮ値用倍率.Checked = False Then Exit Sub
        ' For each row, the N value is used only when it is positive and larger than that row's
        ' wall factor. Otherwise the wall factor is used.
        If Val(TextＮ値倍率１.Text) > 0 And Val(TextＮ値倍率１.Text) > Val(Text壁仕倍率１.Text) Then
            PW1 = Val(TextＮ値倍率１.Text)
        Else
            PW1 = Val(Text壁仕倍率１.Text)
        End If
        If Val(TextＮ値倍率２.Text) > 0 And Val(TextＮ値倍率２.Text) > Val(Text壁仕倍率２.Text) Then
            PW2 = Val(TextＮ値倍率２.Text)
        Else
            PW2 = Val(Text壁仕倍率２.Text)
        End If
        If Val(TextＮ値倍率３.Text) > 0 And Val(TextＮ値倍率３.Text) > Val(Text壁仕倍率３.Text) Then
            PW3 = Val(TextＮ値倍率３.Text)
        Else
            PW3 = Val(Text壁仕倍率３.Text)
        End If
        PW1 = PW1 + PW2 + PW3

        ' In the N-value total, Label壁仕倍率４ is added only when Check筋かい切替 is checked, unlike the
        ' plain total above.
        If Check筋かい切替.Checked = True Then PW1 = PW1 + Val(Label壁仕倍率４.Text)

        If PW1 = 0 Then
            LabelＮ値倍率計.Text = ""
        ElseIf Label壁仕倍率計.Text = Format(PW1, "0.00") Then
            LabelＮ値倍率計.Text = ""
        Else
            LabelＮ値倍率計.Text = Format(PW1, "0.00")
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the N-value total when an N-value box changes, using the same row-by-row maximum as
    ''' the handler above. It blanks the label when all three N values are zero.
    ''' </summary>
    Private Sub TextＮ値倍率_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextＮ値倍率３.TextChanged, TextＮ値倍率２.TextChanged, TextＮ値倍率１.TextChanged
        Dim PW1 As Single = 0
        Dim PW2 As Single = 0
        Dim PW3 As Single = 0

        If CheckＮ値用倍率.Checked = False Then Exit Sub

        If Val(TextＮ値倍率１.Text) = 0 And Val(TextＮ値倍率２.Text) = 0 And Val(TextＮ値倍率３.Text) = 0 Then
            LabelＮ値倍率計.Text = ""
            Exit Sub
        End If

        '大きい方を採用
        If Val(TextＮ値倍率１.Text) > 0 And Val(TextＮ値倍率１.Text) > Val(Text壁仕倍率１.Text) Then
            PW1 = Val(TextＮ値倍率１.Text)
        Else
            PW1 = Val(Text壁仕倍率１.Text)
        End If
        If Val(TextＮ値倍率２.Text) > 0 And Val(TextＮ値倍率２.Text) > Val(Text壁仕倍率２.Text) Then
            PW2 = Val(TextＮ値倍率２.Text)
        Else
            PW2 = Val(Text壁仕倍率２.Text)
        End If
        If Val(TextＮ値倍率３.Text) > 0 And Val(TextＮ値倍率３.Text) > Val(Text壁仕倍率３.Text) Then
            PW3 = Val(TextＮ値倍率３.Text)
        Else
            PW3 = Val(Text壁仕倍率３.Text)
        End If
        PW1 = PW1 + PW2 + PW3
        If Check筋かい切替.Checked = True Then PW1 = PW1 + Val(Label壁仕倍率４.Text)


        ' This handler does not check whether the result matches Label壁仕倍率計. So editing an N box
        ' can show a total equal to the plain one, which the wall-factor handler would have left
        ' blank.
        If PW1 = 0 Then
            LabelＮ値倍率計.Text = ""
        Else
            LabelＮ値倍率計.Text = Format(PW1, "0.00")
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation and stops only on No.
    ''' </summary>
    Private Sub Button太陽Ｐ荷重1_Click(sender As Object, e As EventArgs) Handles Button太陽Ｐ荷重1.Click

        If MessageBox.Show("「太陽光P・制震金具」タブの" & vbCr & _
                           "太陽光パネル荷重を、複写します。" & vbCr & vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub

        ' Each copy is reformatted to three decimals, so "1.2" becomes "1.200" and an empty source
        ' gives "0.000". These three fields are snapshot slots 14–16, so the copy can trigger the
        ' 建物重量検査2 warning.
        Me.Text太陽Ｐ荷重1.Text = Format(Val(Me.Text太陽Ｐ重量.Text), "0.000")
        Me.Text太陽Ｐ荷重2.Text = Format(Val(Me.Text太陽Ｐ重量.Text), "0.000")
        Me.Text太陽Ｐ荷重3.Text = Format(Val(Me.Text太陽Ｐ重量.Text), "0.000")

    End Sub
End Class
