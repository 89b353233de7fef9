' Handles the balcony, wall-opening and foundation inputs on the maincad form. Balcony floor area
' is computed with the shoelace formula from edge rows in MensekiData; when no such rows exist, it
' is taken from 重ＢＡＬ面積. The weight buttons multiply text-box values, write a computed and an
' adopted figure, and then call 建物重量計算. Area reaches the weight step only through the text boxes,
' so the area button (or a typed value) must come before its weight button. Most displayed figures
' use the same round-up to two decimals, Fix(x * 100 + 0.9) / 100, and the polygon work overwrites
' the shared TakakuX/TakakuY/TakakuCount buffers.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Computes the balcony area for the storey chosen by Kaidate. Only rows whose column 0 equals
    ''' k and column 7 equals 2 are used, and column 8 groups those rows into polygons numbered 1 to
    ''' KobetuMensekiCount.
    ''' </summary>
    Private Sub Buttonバル床面積計算1_Click(sender As System.Object, e As System.EventArgs) Handles Buttonバル床面積計算1.Click
        Dim i As Integer = 0    '開口数ｶｳﾝﾄ
        Dim j As Integer = 0    '開口数ｶｳﾝﾄ
        Dim p As Integer = 0    '床数量確認ｶｳﾝﾄ
        Dim k As Integer = 0    '' 壁下の床線情報の開始位置

        Dim MysMenseki As Double = 0    '' 面積
        Dim wk_Floor_Menseki_Total As Double = 0

        MysMenseki = 0
        wk_Floor_Menseki_Total = 0

        ' Kaidate 1 selects rows with column 0 equal to 2, and Kaidate 2 selects 3. Any other
        ' value leaves k at 0.
        If Kaidate = 1 Then
            k = 2
        ElseIf Kaidate = 2 Then
            k = 3
        End If

        '' まず、新規算定モードで、壁線下にある面１階床線情報を検索　執行、、、
        ''                        データなしなら、その他モードでの面積を充てる。
        For p = 1 To KobetuMensekiCount
            ' This pass only tests whether any matching row exists for any polygon number. The
            ' first hit jumps straight to the label, so the fallback below runs only when nothing
            ' matches.
            For i = 0 To MensekiCount - 1
                If ((MensekiData(i, 0) = k) And (MensekiData(i, 7) = 2) And (MensekiData(i, 8) = p)) Then
                    GoTo 床数量確認済み1
                End If
            Next i
        Next p

        ''　床データがない状態　壁下の床情報がない、その他面が不明
        If k = 3 Then
            ' With no drawn rows for k = 3, the area comes from 重ＢＡＬ面積(2). If that is 0, only the
            ' message appears and Textバル面積1 keeps its old value.
            If 重ＢＡＬ面積(2) = 0 Then
                MessageBox.Show("３階のバルコニーラインは、入力されていませんし、" _
                               & vbCr & _
                               "３階バルコニー面積の入力もされていません。", _
                               "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                MessageBox.Show("３階のバルコニーラインは、入力されていませんので、" _
                     & vbCr & _
                     "入力済みの３階バルコニーを採用します。", _
                     "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MysMenseki = 重ＢＡＬ面積(2)
                ' Rounds up to two decimals unless the excess is under a tenth of a hundredth:
                ' 1.2341 gives 123.41 + 0.9 = 124.31, so 1.24; 1.2305 gives 123.95, so 1.23.
                MysMenseki = Fix(MysMenseki * 100 + 0.9) / 100
                Me.Textバル面積1.Text = Format(MysMenseki, "0.00")
                Exit Sub
            End If
        End If


        If k = 2 Then
            ' Same fallback for k = 2, using index 1. The Exit Sub after End If covers both
            ' branches.
            If 重ＢＡＬ面積(1) = 0 Then
                MessageBox.Show("２階のバルコニーラインは、入力されていませんし、" _
                               & vbCr & _
                               "２階バルコニー面積の入力もされていません。", _
                               "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("２階のバルコニーラインは、入力されていませんので、" _
                    & vbCr & _
                    "入力済みの２階バルコニーを採用します。", _
                    "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MysMenseki = 重ＢＡＬ面積(1)
                MysMenseki = Fix(MysMenseki * 100 + 0.9) / 100
                Me.Textバル面積1.Text = Format(MysMenseki, "0.00")
            End If
            Exit Sub
        End If
        ' Reached only when k is 0 and no row matched, so the text box is left untouched.
        Exit Sub


        ''　家の２階なら、１階面積を検索
        ''　壁直下に床がある場合
床数量確認済み1:

        For p = 1 To KobetuMensekiCount
            ' TakakuCount is the next free vertex slot, reset for each polygon; MysMenseki is
            ' reset with it.
            TakakuCount = 1
            MysMenseki = 0
            For i = 0 To MensekiCount - 1
                If ((MensekiData(i, 0) = k) And (MensekiData(i, 7) = 2) And (MensekiData(i, 8) = p)) Then
                    ' The first row supplies both its start (columns 1, 2) and end (columns 4, 5);
                    ' later rows add only their end point. The result is a polygon only if the
                    ' rows are stored head to tail in drawing order.
                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(i, 1)
                        TakakuY(1) = MensekiData(i, 2)
                        TakakuX(2) = MensekiData(i, 4)
                        TakakuY(2) = MensekiData(i, 5)
                        TakakuCount = 3
                    Else
                        TakakuX(TakakuCount) = MensekiData(i, 4)
                        TakakuY(TakakuCount) = MensekiData(i, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If
            Next i

            ' Vertices occupy slots 1 to TakakuCount - 1. TakakuCount stays 1 only when polygon p
            ' had no rows, and that polygon is skipped.
            If TakakuCount > 1 Then '面積が有
                ' If the last end point lies within SakuzuGosa of the first start point, the
                ' polygon is closed: that point is snapped and dropped. Otherwise vertex 1 is
                ' copied past the last slot. Example: four edges give five points and TakakuCount
                ' 6; a closed square ends with TakakuCount 5 and four vertices.
                If (TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa) _
                    And (TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa) _
                    And (TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa) _
                    And (TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa) Then
                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1
                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                ' Shoelace sum of Y(i) * (X(i+1) - X(i-1)), wrapping at both ends: i = 1 uses the
                ' last vertex as its predecessor, and the last i uses vertex 1 as its successor.
                ' Example: (0,0), (1000,0), (1000,1000), (0,1000) gives 0 + 0 - 1,000,000 -
                ' 1,000,000. A single edge gives two zero terms and area 0.
                For i = 1 To TakakuCount - 1
                    If i = 1 Then
                        MysMenseki = (TakakuX(i + 1) - TakakuX(TakakuCount - 1)) * TakakuY(i)
                    ElseIf i = TakakuCount - 1 Then
                        MysMenseki = MysMenseki + (TakakuX(1) - TakakuX(i - 1)) * TakakuY(i)
                    Else
                        MysMenseki = MysMenseki + (TakakuX(i + 1) - TakakuX(i - 1)) * TakakuY(i)
                    End If
                Next i
                ' Abs removes the sign that depends on drawing direction. Each polygon adds to the
                ' storey total.
                wk_Floor_Menseki_Total = wk_Floor_Menseki_Total + Math.Abs(MysMenseki)
            End If
        Next p


        ' The 2 halves the shoelace sum, and 10 ^ 2 * 100 ^ 2 is 1,000,000. The example square
        ' gives 2,000,000 / 2,000,000 = 1.00.
        wk_Floor_Menseki_Total = wk_Floor_Menseki_Total / (2 * 10 ^ 2 * 100 ^ 2)
        wk_Floor_Menseki_Total = Fix(wk_Floor_Menseki_Total * 100 + 0.9) / 100
        Me.Textバル面積1.Text = Format(wk_Floor_Menseki_Total, "0.00")
    End Sub


    ''' <summary>
    ''' Same algorithm as the first button, but k is always 2, the fallback reads 重ＢＡＬ面積(1), and
    ''' output goes to Textバル面積2. Edits to one handler's polygon code do not reach the other.
    ''' </summary>
    Private Sub Buttonバル床面積計算2_Click(sender As System.Object, e As System.EventArgs) Handles Buttonバル床面積計算2.Click
        Dim i As Integer = 0    '開口数ｶｳﾝﾄ
        Dim j As Integer = 0    '開口数ｶｳﾝﾄ
        Dim p As Integer = 0    '床数量確認ｶｳﾝﾄ
        Dim k As Integer = 0    '' 壁下の床線情報の開始位置

        Dim MysMenseki As Double = 0    '' 面積
        Dim wk_Floor_Menseki_Total As Double = 0

        MysMenseki = 0
        wk_Floor_Menseki_Total = 0
        k = 2

        '' まず、新規算定モードで、壁線下にある面１階床線情報を検索　執行、、、
        ''                        データなしなら、その他モードでの面積を充てる。
        For p = 1 To KobetuMensekiCount
            For i = 0 To MensekiCount - 1
                If ((MensekiData(i, 0) = k) And (MensekiData(i, 7) = 2) And (MensekiData(i, 8) = p)) Then
                    GoTo 床数量確認済み2
                End If
            Next i
        Next p

        ''　床データがない状態　壁下の床情報がない、その他面が不明
        If 重ＢＡＬ面積(1) = 0 Then
            MessageBox.Show("２階のバルコニーラインは、入力されていませんし、" _
                           & vbCr & _
                           "２階バルコニー面積の入力もされていません。", _
                           "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("２階のバルコニーラインは、入力されていませんので、" _
                & vbCr & _
                "入力済みの２階バルコニーを採用します。", _
                "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            MysMenseki = 重ＢＡＬ面積(1)
            MysMenseki = Fix(MysMenseki * 100 + 0.9) / 100
            Me.Textバル面積2.Text = Format(MysMenseki, "0.00")
        End If
        ' This Exit Sub sits before the label, so the calculation below runs only through the
        ' GoTo.
        Exit Sub

床数量確認済み2:

        For p = 1 To KobetuMensekiCount
            TakakuCount = 1
            MysMenseki = 0
            For i = 0 To MensekiCount - 1
                If ((MensekiData(i, 0) = k) And (MensekiData(i, 7) = 2) And (MensekiData(i, 8) = p)) Then
                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(i, 1)
                        TakakuY(1) = MensekiData(i, 2)
                        TakakuX(2) = MensekiData(i, 4)
                        TakakuY(2) = MensekiData(i, 5)
                        TakakuCount = 3
                    Else
                        TakakuX(TakakuCount) = MensekiData(i, 4)
                        TakakuY(TakakuCount) = MensekiData(i, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If
            Next i

            If TakakuCount > 1 Then '面積が有
                If (TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa) _
                    And (TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa) _
                    And (TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa) _
                    And (TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa) Then
                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1
                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                For i = 1 To TakakuCount - 1
                    If i = 1 Then
                        MysMenseki = (TakakuX(i + 1) - TakakuX(TakakuCount - 1)) * TakakuY(i)
                    ElseIf i = TakakuCount - 1 Then
                        MysMenseki = MysMenseki + (TakakuX(1) - TakakuX(i - 1)) * TakakuY(i)
                    Else
                        MysMenseki = MysMenseki + (TakakuX(i + 1) - TakakuX(i - 1)) * TakakuY(i)
                    End If
                Next i
                wk_Floor_Menseki_Total = wk_Floor_Menseki_Total + Math.Abs(MysMenseki)
            End If
        Next p


        ' Same halving and 1,000,000 scaling, then the same round-up as the first button.
        wk_Floor_Menseki_Total = wk_Floor_Menseki_Total / (2 * 10 ^ 2 * 100 ^ 2)
        wk_Floor_Menseki_Total = Fix(wk_Floor_Menseki_Total * 100 + 0.9) / 100
        Me.Textバル面積2.Text = Format(wk_Floor_Menseki_Total, "0.00")
    End Sub


    ''' <summary>
    ''' Weight is (Textバル荷重1 + Textバル積載1) × Textバル面積1. Val reads the leading number, so empty or
    ''' non-numeric text counts as 0, and an empty area box gives weight 0.
    ''' </summary>
    Private Sub Buttonバル床重量計算1_Click(sender As System.Object, e As System.EventArgs) Handles Buttonバル床重量計算1.Click
        Dim mys_Kari_Jyuryo As Single = 0
        Dim mys_Kari_JyuryoM2 As Single = 0

        mys_Kari_Jyuryo = (Val(Textバル荷重1.Text) + Val(Textバル積載1.Text)) * Val(Textバル面積1.Text)

        ' Round-up to two decimals on a Single: 12.341 becomes 1234.1 + 0.9 = 1235, so 12.35.
        mys_Kari_Jyuryo = (Fix(mys_Kari_Jyuryo * 100 + 0.9)) / 100
        mys_Kari_JyuryoM2 = (Fix(mys_Kari_JyuryoM2 * 100 + 0.9)) / 100

        Me.Textバル重量1.Text = Format(mys_Kari_Jyuryo, "0.00")
        ' The adopted weight is overwritten with the computed one, replacing any hand edit. Both
        ' boxes are set before 建物重量計算 runs.
        Me.Textバル採用重量1.Text = Format(mys_Kari_Jyuryo, "0.00")
        建物重量計算()

    End Sub


    ''' <summary>
    ''' Mirror of the first weight button, reading and writing the set-2 boxes.
    ''' </summary>
    Private Sub Buttonバル床重量計算2_Click(sender As System.Object, e As System.EventArgs) Handles Buttonバル床重量計算2.Click
        Dim mys_Kari_Jyuryo As Single = 0
        Dim mys_Kari_JyuryoM2 As Single = 0

        mys_Kari_Jyuryo = (Val(Textバル荷重2.Text) + Val(Textバル積載2.Text)) * Val(Textバル面積2.Text)

        mys_Kari_Jyuryo = (Fix(mys_Kari_Jyuryo * 100 + 0.9)) / 100
        mys_Kari_JyuryoM2 = (Fix(mys_Kari_JyuryoM2 * 100 + 0.9)) / 100

        Me.Textバル重量2.Text = Format(mys_Kari_Jyuryo, "0.00")
        Me.Textバル採用重量2.Text = Format(mys_Kari_Jyuryo, "0.00")
        建物重量計算()

    End Sub


    ''' <summary>
    ''' Checked makes the rate box editable and locks the area box; unchecked does the reverse.
    ''' Exactly one of the pair is enabled in either state, and the other five handlers follow the
    ''' same pattern.
    ''' </summary>
    Private Sub Check外壁開口面積率1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check外壁開口面積率1.CheckedChanged
        If Me.Check外壁開口面積率1.Checked = True Then
            Me.Text外壁開口率1.Enabled = True
            Me.Text外壁開口面積1.Enabled = False
        Else
            Me.Text外壁開口率1.Enabled = False
            Me.Text外壁開口面積1.Enabled = True
        End If

    End Sub


    Private Sub Check外壁開口面積率2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check外壁開口面積率2.CheckedChanged
        If Me.Check外壁開口面積率2.Checked = True Then
            Me.Text外壁開口率2.Enabled = True
            Me.Text外壁開口面積2.Enabled = False
        Else
            Me.Text外壁開口率2.Enabled = False
            Me.Text外壁開口面積2.Enabled = True
        End If
    End Sub


    Private Sub Check外壁開口面積率3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check外壁開口面積率3.CheckedChanged
        If Me.Check外壁開口面積率3.Checked = True Then
            Me.Text外壁開口率3.Enabled = True
            Me.Text外壁開口面積3.Enabled = False
        Else
            Me.Text外壁開口率3.Enabled = False
            Me.Text外壁開口面積3.Enabled = True
        End If
    End Sub



    Private Sub Check内壁開口面積率1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check内壁開口面積率1.CheckedChanged
        If Me.Check内壁開口面積率1.Checked = True Then
            Me.Text内壁開口率1.Enabled = True
            Me.Text内壁開口面積1.Enabled = False
        Else
            Me.Text内壁開口率1.Enabled = False
            Me.Text内壁開口面積1.Enabled = True
        End If
    End Sub


    Private Sub Check内壁開口面積率2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check内壁開口面積率2.CheckedChanged
        If Me.Check内壁開口面積率2.Checked = True Then
            Me.Text内壁開口率2.Enabled = True
            Me.Text内壁開口面積2.Enabled = False
        Else
            Me.Text内壁開口率2.Enabled = False
            Me.Text内壁開口面積2.Enabled = True
        End If
    End Sub


    Private Sub Check内壁開口面積率3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check内壁開口面積率3.CheckedChanged
        If Me.Check内壁開口面積率3.Checked = True Then
            Me.Text内壁開口率3.Enabled = True
            Me.Text内壁開口面積3.Enabled = False
        Else
            Me.Text内壁開口率3.Enabled = False
            Me.Text内壁開口面積3.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Outer and inner upright walls are thickness × height × length × Textベタ基礎コン重, and the slab is
    ''' thickness × area × the same unit weight. Each result is rounded up and shown separately.
    ''' </summary>
    Private Sub Buttonベタ基礎重量計算_Click(sender As System.Object, e As System.EventArgs) Handles Buttonベタ基礎重量計算.Click
        Dim Jyuryou As Single = 0

        Jyuryou = Val(Textベタ基礎外立厚.Text) * Val(Textベタ基礎外立高.Text) * Val(Textベタ基礎外立長.Text) * Val(Textベタ基礎コン重.Text)
        Jyuryou = Fix(Jyuryou * 100 + 0.9) / 100
        Textベタ基礎外立重.Text = Format(Jyuryou, "0.00")

        Jyuryou = Val(Textベタ基礎内立厚.Text) * Val(Textベタ基礎内立高.Text) * Val(Textベタ基礎内立長.Text) * Val(Textベタ基礎コン重.Text)
        Jyuryou = Fix(Jyuryou * 100 + 0.9) / 100
        Textベタ基礎内立重.Text = Format(Jyuryou, "0.00")

        Jyuryou = Val(Textベタ基礎厚.Text) * Val(Textベタ基礎面.Text) * Val(Textベタ基礎コン重.Text)
        Jyuryou = Fix(Jyuryou * 100 + 0.9) / 100
        Textベタ基礎重.Text = Format(Jyuryou, "0.00")

        Dim mys_Gokei As Single = 0
        ' The total reads back the displayed texts, so it is the sum of the already-rounded parts
        ' and is formatted without further rounding.
        mys_Gokei = Val(Textベタ基礎外立重.Text) + Val(Textベタ基礎内立重.Text) + Val(Textベタ基礎重.Text)

        Textベタ基礎合計重量.Text = Format(mys_Gokei, "0.00")
        ' The adopted weight is reset to the total before 建物重量計算 runs.
        Textベタ基礎採用重量.Text = Format(mys_Gokei, "0.00")

        建物重量計算()

    End Sub

    ''' <summary>
    ''' Sums the upright wall (thickness × height 1 × Textベタ基礎コン重's counterpart Text布基礎コン重) and the
    ''' base (height 2 × base width × Text布基礎土コン重). It fills only Text布基礎単位重 and does not call
    ''' 建物重量計算.
    ''' </summary>
    Private Sub Button布基礎単位重量_Click(sender As System.Object, e As System.EventArgs) Handles Button布基礎単位重量.Click
        Dim Jyuryou As Single = 0

        Jyuryou = Val(Text布基礎立壁厚.Text) * Val(Text布基礎立壁高1.Text) * Val(Text布基礎コン重.Text) _
                + Val(Text布基礎立壁高2.Text) * Val(Text布基礎ベース巾.Text) * Val(Text布基礎土コン重.Text)
        Jyuryou = Fix(Jyuryou * 100 + 0.9) / 100
        Text布基礎単位重.Text = Format(Jyuryou, "0.00")

    End Sub

    ''' <summary>
    ''' Sums segment lengths of KabetyoData rows whose column 0 is 1 into three totals chosen by
    ''' column 6: 1 goes to 平家長, 2 goes to ２階長, and any other value goes to 無し長.
    ''' </summary>
    Private Sub Button布基礎壁長計算_Click(sender As System.Object, e As System.EventArgs) Handles Button布基礎壁長計算.Click
        Dim Nagasa1 As Single = 0
        Dim Nagasa2 As Single = 0
        Dim Nagasasi As Single = 0
        Dim i As Integer = 0

        For i = 0 To KabetyoCount - 1
            If KabetyoData(i, 0) = 1 Then

                If Val(KabetyoData(i, 6)) = 1 Then
                    ' Equal Y values take |ΔX| and equal X values take |ΔY|; anything else uses
                    ' Pythagoras. The tests use exact equality, so near-axis segments simply take
                    ' the square-root path.
                    If KabetyoData(i, 2) = KabetyoData(i, 5) Then
                        Nagasa1 = Nagasa1 + Math.Abs(KabetyoData(i, 1) - KabetyoData(i, 4))
                    ElseIf KabetyoData(i, 1) = KabetyoData(i, 4) Then
                        Nagasa1 = Nagasa1 + Math.Abs(KabetyoData(i, 2) - KabetyoData(i, 5))
                    Else
                        Nagasa1 = Nagasa1 + Math.Sqrt(Math.Abs(KabetyoData(i, 1) - KabetyoData(i, 4)) ^ 2 + Math.Abs(KabetyoData(i, 2) - KabetyoData(i, 5)) ^ 2)
                    End If
                ElseIf Val(KabetyoData(i, 6)) = 2 Then
                    If KabetyoData(i, 2) = KabetyoData(i, 5) Then
                        Nagasa2 = Nagasa2 + Math.Abs(KabetyoData(i, 1) - KabetyoData(i, 4))
                    ElseIf KabetyoData(i, 1) = KabetyoData(i, 4) Then
                        Nagasa2 = Nagasa2 + Math.Abs(KabetyoData(i, 2) - KabetyoData(i, 5))
                    Else
                        Nagasa2 = Nagasa2 + Math.Sqrt(Math.Abs(KabetyoData(i, 1) - KabetyoData(i, 4)) ^ 2 + Math.Abs(KabetyoData(i, 2) - KabetyoData(i, 5)) ^ 2)
                    End If

                Else
                    If KabetyoData(i, 2) = KabetyoData(i, 5) Then
                        Nagasasi = Nagasasi + Math.Abs(KabetyoData(i, 1) - KabetyoData(i, 4))
                    ElseIf KabetyoData(i, 1) = KabetyoData(i, 4) Then
                        Nagasasi = Nagasasi + Math.Abs(KabetyoData(i, 2) - KabetyoData(i, 5))
                    Else
                        Nagasasi = Nagasasi + Math.Sqrt(Math.Abs(KabetyoData(i, 1) - KabetyoData(i, 4)) ^ 2 + Math.Abs(KabetyoData(i, 2) - KabetyoData(i, 5)) ^ 2)
                    End If
                End If

            End If
        Next i

        ' Dividing by 10 and then 100 scales by 1/1000 with the same round-up: 3641 gives 364.1 +
        ' 0.9 = 365, so 3.65, while 3640 gives 364.9, so 3.64.
        Nagasa1 = Fix(Nagasa1 / 10 + 0.9) / 100
        Nagasa2 = Fix(Nagasa2 / 10 + 0.9) / 100
        Nagasasi = Fix(Nagasasi / 10 + 0.9) / 100

        Text布基礎平家長.Text = Format(Nagasa1, "0.00")
        Text布基礎２階長.Text = Format(Nagasa2, "0.00")
        Text布基礎無し長.Text = Format(Nagasasi, "0.00")

    End Sub

End Class
