' Computes inner-wall weights, floor areas and floor weights for up to three stories and writes
' each result into the form's text boxes. The weight handlers read unit weights with Val, so
' non-numeric text counts as 0. They multiply by an area box, round to hundredths and then call
' 建物重量計算 to refresh the building total. The floor-area handlers take edge rows from the form-level
' MensekiData table, chain them into vertex lists in TakakuX/TakakuY, and add up the shoelace area
' of each group. Floor weights read Text床面積1–3, so the floor-area button should run before its
' matching floor-weight button.
Imports Microsoft.VisualBasic.PowerPacks
Imports System
Imports System.Runtime.InteropServices

Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Row-1 inner-wall weight: the three finish unit weights are summed and multiplied by the wall
    ''' area, e.g. (0.2+0.3+0.1)*10 gives 6.00.
    ''' </summary>
    Private Sub Button内壁重量計算1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button内壁重量計算1.Click


        Dim D As Single = 0

        D = (Val(Text内壁仕上重量11.Text) + Val(Text内壁仕上重量12.Text) + Val(Text内壁仕上重量13.Text)) * Val(Text内壁面積1.Text)

        ' Rounds up to hundredths unless the excess beyond the hundredth is under 0.1 of a
        ' hundredth: 12.341 gives Fix(1234.1+0.9)=1235, so 12.35, while 12.3405 gives
        ' Fix(1234.95)=1234, so 12.34. Fix truncates toward zero, so negative values round
        ' differently.
        D = Fix(D * 100 + 0.9) / 100
        Text内壁重量1.Text = Format(D, "0.00")

        ' The computed value also overwrites the adopted-weight box, and the building total is
        ' recomputed from there.
        Text内壁採用重量1.Text = Format(D, "0.00")

        建物重量計算()
    End Sub

    ''' <summary>
    ''' Same calculation as row 1, using the row-2 finish, area and result boxes.
    ''' </summary>
    Private Sub Button内壁重量計算2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button内壁重量計算2.Click
        Dim D As Single = 0

        D = (Val(Text内壁仕上重量21.Text) + Val(Text内壁仕上重量22.Text) + Val(Text内壁仕上重量23.Text)) * Val(Text内壁面積2.Text)

        D = Fix(D * 100 + 0.9) / 100
        Text内壁重量2.Text = Format(D, "0.00")

        Text内壁採用重量2.Text = Format(D, "0.00")

        建物重量計算()
    End Sub

    ''' <summary>
    ''' Same calculation as row 1, using the row-3 boxes.
    ''' </summary>
    Private Sub Button内壁重量計算3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button内壁重量計算3.Click

        Dim D As Single = 0

        D = (Val(Text内壁仕上重量31.Text) + Val(Text内壁仕上重量32.Text) + Val(Text内壁仕上重量33.Text)) * Val(Text内壁面積3.Text)

        D = Fix(D * 100 + 0.9) / 100
        Text内壁重量3.Text = Format(D, "0.00")

        Text内壁採用重量3.Text = Format(D, "0.00")

        建物重量計算()
    End Sub


    ''' <summary>
    ''' Floor area of the top story: Kaidate 0, 1 and 2 select story 1, 2 and 3. If any floor-area
    ''' line exists for that story, the polygon calculation at the label runs. Otherwise the area
    ''' stored in 重床面積 for that story is used, or only a message appears when that area is 0.
    ''' </summary>
    Private Sub Button床面積計算1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button床面積計算1.Click
        Dim I As Integer = 0
        Dim J As Integer = 0
        Dim Kati As Integer = 0
        Dim Kati2 As Integer = 0
        Dim Tem As Double = 0
        Dim Tem2 As Double = 0

        '床面積計算
        If Kaidate = 0 Then '１階建
            Kati2 = 1
        ElseIf Kaidate = 1 Then '２階建
            Kati2 = 2
        ElseIf Kaidate = 2 Then '３階建
            Kati2 = 3
        End If

        ' Only checks existence. A row qualifies when column 0 equals the story, column 7 equals 1
        ' and column 8 equals a group number 1..KobetuMensekiCount. The first hit jumps to the
        ' calculation, which resets Kati and J itself.
        For Kati = 1 To KobetuMensekiCount

            For J = 0 To MensekiCount - 1

                ''複数の一致が発生した場合の処理

                If MensekiData(J, 0) = Kati2 And MensekiData(J, 7) = 1 And _
                    MensekiData(J, 8) = Kati Then '床面積検索
                    GoTo 床面積検索
                End If
            Next J
        Next Kati

        ' Reached only when no qualifying line was found, so the per-story value in 重床面積 is used
        ' instead.
        If Kati2 = 3 Then ' ３階階床面積
            If 重床面積(3) = 0 Then
                MessageBox.Show("３階の床面積ラインは、入力されていませんし、" + vbCr + "３階床面積の入力もされていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("３階の床面積ラインは、入力されていませんので、" + vbCr + "入力済みの３階階床面積を採用します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Tem2 = 重床面積(3)
                ' Same round-up-to-hundredths rule as the weight handlers.
                Tem2 = Fix(Tem2 * 100 + 0.9) / 100
                Text床面積1.Text = Format(Tem2, "0.00")
            End If
            Return
        ElseIf Kati2 = 2 Then ' ２階階床面積
            If 重床面積(2) = 0 Then
                MessageBox.Show("２階の床面積ラインは、入力されていませんし、" + vbCr + "２階床面積の入力もされていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("２階の床面積ラインは、入力されていませんので、" + vbCr + "入力済みの２階階床面積を採用します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Tem2 = 重床面積(2)
                Tem2 = Fix(Tem2 * 100 + 0.9) / 100
                Text床面積1.Text = Format(Tem2, "0.00")
            End If
            Return
        ElseIf Kati2 = 1 Then ' １階階床面積
            If 重床面積(1) = 0 Then
                MessageBox.Show("１階の床面積ラインは、入力されていませんし、" + vbCr + "１階床面積の入力もされていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("１階の床面積ラインは、入力されていませんので、" + vbCr + "入力済みの１階階床面積を採用します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Tem2 = 重床面積(1)
                Tem2 = Fix(Tem2 * 100 + 0.9) / 100
                Text床面積1.Text = Format(Tem2, "0.00")
                ' In a one-story building story 1 is the ground floor, so its area also fills
                ' Textベタ基礎面.
                If Kaidate = 0 Then '１階建
                    Textベタ基礎面.Text = Format(Tem2, "0.00")
                End If
            End If
            Return
        End If
        Return

        '確定したkatiをもとに、床面積計算開始

床面積検索:

        ' Each group number Kati forms its own polygon. That polygon's area is computed, and its
        ' absolute value is added to Tem2, which collects the total for the story.
        For Kati = 1 To KobetuMensekiCount '個別面積・面積ラインの総数から、階層にあった面積ラインが何本あるかを検出


            ' TakakuCount is the next free 1-based vertex slot. Tem is reset so that each group's
            ' shoelace sum starts from zero.
            TakakuCount = 1
            Tem = 0

            For J = 0 To MensekiCount - 1

                If MensekiData(J, 0) = Kati2 And MensekiData(J, 7) = 1 And _
                    MensekiData(J, 8) = Kati Then '床面積検索 
                    ' The first matching row contributes both its start (columns 1,2) and its end
                    ' (columns 4,5). Later rows contribute only their end point, so rows must be
                    ' stored in drawing order, each starting where the previous one ended.
                    If TakakuCount = 1 Then
                        '初回
                        TakakuX(1) = MensekiData(J, 1)
                        TakakuY(1) = MensekiData(J, 2)
                        TakakuX(2) = MensekiData(J, 4)
                        TakakuY(2) = MensekiData(J, 5)
                        TakakuCount = 3
                    Else
                        'ＸＹ座標配列への登録
                        TakakuX(TakakuCount) = MensekiData(J, 4)
                        TakakuY(TakakuCount) = MensekiData(J, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If
            Next J
            ' After collection the last vertex sits at TakakuCount - 1. A value above 1 means at
            ' least one row matched this group.
            If TakakuCount > 1 Then
                '２つ以上のラインが発見された時
                '軸芯上のX座標とY座標の値を比較して閉じているかを判定
                If _
                    (TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa) And _
                    (TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa) And _
                    (TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa And TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa) Then
                    ' If the last end point lies within SakuzuGosa of the start in both X and Y,
                    ' the chain is closed and the duplicate end is dropped. Example: edges A→B,
                    ' B→C, C→D, D→A fill slots 1–5 with A,B,C,D,A and leave count 6. Count drops
                    ' to 5, so vertices 1–4 are A–D.
                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1 '重複始点終点ひとつ削除
                Else
                    ' For an open chain the start is also written after the last vertex. The loop
                    ' below wraps from the last vertex to vertex 1 itself, so the chain is treated
                    ' as closed by a straight edge back to its start.
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                '面積演算(倍の面積を返す）
                For I = 1 To TakakuCount - 1
                    ' Shoelace sum of Y(i)*(X(i+1)-X(i-1)), with index 0 wrapping to TakakuCount-1
                    ' and the index after the last wrapping to 1. It yields twice the signed area,
                    ' and drawing direction sets the sign, hence Math.Abs below. With only two
                    ' vertices every term is zero.
                    If I = 1 Then
                        '始点
                        Tem = (TakakuX(I + 1) - TakakuX(TakakuCount - 1)) * TakakuY(I)
                    ElseIf I = TakakuCount - 1 Then
                        '終点
                        Tem = Tem + (TakakuX(1) - TakakuX(I - 1)) * TakakuY(I)
                    Else
                        '中間
                        Tem = Tem + (TakakuX(I + 1) - TakakuX(I - 1)) * TakakuY(I)
                    End If
                Next I
                '１本の面積を面積ラインに加算する
                Tem2 = Tem2 + Math.Abs(Tem)
            End If

        Next Kati
        'KobetuMensekiCount個別面積と面積ラインの総数が合致しない恐れあり

        Tem2 = Tem2 / 2000000
        ' The division by 2,000,000 above halves the doubled sum and scales squared coordinate
        ' units down by 1,000,000. For example, a 10000 by 5000 rectangle gives a sum of
        ' 100,000,000, which becomes 50.00.
        Tem2 = Fix(Tem2 * 100 + 0.9) / 100
        Text床面積1.Text = Format(Tem2, "0.00")
        ' On the computed path too, the ground-floor area of a one-story building is copied to
        ' Textベタ基礎面.
        If Kaidate = 0 Then '１階建
            Textベタ基礎面.Text = Format(Tem2, "0.00")
        End If

    End Sub

    ''' <summary>
    ''' Floor area of the story below the top: Kaidate 1 selects story 1 and Kaidate 2 selects story
    ''' 2, while for Kaidate 0 Kati2 stays 0. Results go to Text床面積2, and the ground floor of a
    ''' two-story building also fills Textベタ基礎面.
    ''' </summary>
    Private Sub Button床面積計算2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button床面積計算2.Click
        Dim I As Integer = 0
        Dim J As Integer = 0
        Dim Kati As Integer = 0
        Dim Kati2 As Integer = 0
        Dim Kosuu As Integer = 0

        Dim Tem As Double = 0
        Dim Tem2 As Double = 0
        Dim Tem3 As Double = 0
        Dim Tem4 As Double = 0


        If Kaidate = 1 Then '２階建
            Kati2 = 1
        ElseIf Kaidate = 2 Then '３階建
            Kati2 = 2
        End If


        For Kati = 1 To KobetuMensekiCount

            For J = 0 To MensekiCount - 1

                ''複数の一致が発生した場合の処理

                If MensekiData(J, 0) = Kati2 And MensekiData(J, 7) = 1 And _
                    MensekiData(J, 8) = Kati Then '床面積検索
                    GoTo 床面積検索
                End If
            Next J
        Next Kati

        ' Reached only without a qualifying line. When Kati2 is 0, neither branch matches and the
        ' method returns without a message.
        If Kati2 = 2 Then ' ２階階床面積
            If 重床面積(2) = 0 Then
                MessageBox.Show("２階の床面積ラインは、入力されていませんし、" + vbCr + "２階床面積の入力もされていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("２階の床面積ラインは、入力されていませんので、" + vbCr + "入力済みの２階階床面積を採用します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Tem2 = 重床面積(2)
                Tem2 = Fix(Tem2 * 100 + 0.9) / 100
                Text床面積2.Text = Format(Tem2, "0.00")
            End If
            Return
        ElseIf Kati2 = 1 Then ' １階階床面積
            If 重床面積(1) = 0 Then
                MessageBox.Show("１階の床面積ラインは、入力されていませんし、" + vbCr + "１階床面積の入力もされていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("１階の床面積ラインは、入力されていませんので、" + vbCr + "入力済みの１階階床面積を採用します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Tem2 = 重床面積(1)
                Tem2 = Fix(Tem2 * 100 + 0.9) / 100
                Text床面積2.Text = Format(Tem2, "0.00")
                If Kaidate = 1 Then '２階建
                    Textベタ基礎面.Text = Format(Tem2, "0.00")
                End If
            End If
            Return
        End If
        Return


        '確定したkatiをもとに、床面積計算開始

床面積検索:

        '間違っていたらごめんなさい。
        '個別面積・面積ラインの総数から、階層にあった面積ラインが何本あるのかを調べている
        Kosuu = 0
        ' Same per-group vertex collection and shoelace sum as the top-story handler. Kosuu counts
        ' the groups that had at least one matching line.
        For Kati = 1 To KobetuMensekiCount

            TakakuCount = 1
            Tem = 0

            For J = 0 To MensekiCount - 1

                If MensekiData(J, 0) = Kati2 And MensekiData(J, 7) = 1 And _
                    MensekiData(J, 8) = Kati Then '床面積検索 
                    If TakakuCount = 1 Then
                        '初回
                        TakakuX(1) = MensekiData(J, 1)
                        TakakuY(1) = MensekiData(J, 2)
                        TakakuX(2) = MensekiData(J, 4)
                        TakakuY(2) = MensekiData(J, 5)
                        TakakuCount = 3
                    Else
                        'ＸＹ座標配列への登録
                        TakakuX(TakakuCount) = MensekiData(J, 4)
                        TakakuY(TakakuCount) = MensekiData(J, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If
            Next J
            If TakakuCount > 1 Then
                '２つ以上のラインが発見された時
                '軸芯上のX座標とY座標の値を比較して閉じているかを判定
                If _
                    (TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa) And _
                    (TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa) And _
                    (TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa And TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa) Then
                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1 '重複始点終点ひとつ削除
                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                '面積演算(倍の面積を返す）
                For I = 1 To TakakuCount - 1
                    If I = 1 Then
                        '始点
                        Tem = (TakakuX(I + 1) - TakakuX(TakakuCount - 1)) * TakakuY(I)
                    ElseIf I = TakakuCount - 1 Then
                        '終点
                        Tem = Tem + (TakakuX(1) - TakakuX(I - 1)) * TakakuY(I)
                    Else
                        '中間
                        Tem = Tem + (TakakuX(I + 1) - TakakuX(I - 1)) * TakakuY(I)
                    End If
                Next I
                '１本の面積を面積ラインに加算する
                Kosuu = Kosuu + 1
                Tem2 = Tem2 + Math.Abs(Tem)
            End If

        Next Kati
        'KobetuMensekiCount個別面積と面積ラインの総数が合致しない恐れあり

        Tem2 = Tem2 / 2000000
        ' Same halving, scaling and round-up as the top-story handler, written to Text床面積2.
        Tem2 = Fix(Tem2 * 100 + 0.9) / 100
        Text床面積2.Text = Format(Tem2, "0.00")
        If Kaidate = 1 Then '２階建
            Textベタ基礎面.Text = Format(Tem2, "0.00")
        End If

    End Sub

    ''' <summary>
    ''' Floor area of story 1 whatever Kaidate is. Textベタ基礎面 is also filled when Kaidate is 2, since
    ''' in a three-story building story 1 is the third box.
    ''' </summary>
    Private Sub Button床面積計算3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button床面積計算3.Click
        Dim I As Integer = 0
        Dim J As Integer = 0
        Dim Kati As Integer = 0
        Dim Kati2 As Integer = 0
        Dim Tem As Double = 0
        Dim Tem2 As Double = 0

        '床面積計算

        Kati2 = 1

        For Kati = 1 To KobetuMensekiCount

            For J = 0 To MensekiCount - 1

                ''複数の一致が発生した場合の処理

                If MensekiData(J, 0) = Kati2 And MensekiData(J, 7) = 1 And _
                    MensekiData(J, 8) = Kati Then '床面積検索
                    GoTo 床面積検索
                End If
            Next J
        Next Kati

        '１階階床面積


        If 重床面積(1) = 0 Then
            MessageBox.Show("１階の床面積ラインは、入力されていませんし、" + vbCr + "１階床面積の入力もされていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("１階の床面積ラインは、入力されていませんので、" + vbCr + "入力済みの１階階床面積を採用します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Tem2 = 重床面積(1)
            Tem2 = Fix(Tem2 * 100 + 0.9) / 100
            Text床面積3.Text = Format(Tem2, "0.00")
            If Kaidate = 2 Then '３階建
                Textベタ基礎面.Text = Format(Tem2, "0.00")
            End If
        End If

        Return


        '確定したkatiをもとに、床面積計算開始

床面積検索:


        ' Same polygon procedure as the other floor-area handlers, with Kati2 fixed at 1.
        For Kati = 1 To KobetuMensekiCount '個別面積・面積ラインの総数から、階層にあった面積ラインが何本あるかを検出


            TakakuCount = 1
            Tem = 0

            For J = 0 To MensekiCount - 1

                If MensekiData(J, 0) = Kati2 And MensekiData(J, 7) = 1 And _
                    MensekiData(J, 8) = Kati Then '床面積検索 
                    If TakakuCount = 1 Then
                        '初回
                        TakakuX(1) = MensekiData(J, 1)
                        TakakuY(1) = MensekiData(J, 2)
                        TakakuX(2) = MensekiData(J, 4)
                        TakakuY(2) = MensekiData(J, 5)
                        TakakuCount = 3
                    Else
                        'ＸＹ座標配列への登録
                        TakakuX(TakakuCount) = MensekiData(J, 4)
                        TakakuY(TakakuCount) = MensekiData(J, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If
            Next J

            If TakakuCount > 1 Then
                '２つ以上のラインが発見された時

                '軸芯上のX座標とY座標の値を比較して閉じているかを判定
                If _
                    (TakakuX(TakakuCount - 1) >= TakakuX(1) - SakuzuGosa) And _
                    (TakakuX(TakakuCount - 1) <= TakakuX(1) + SakuzuGosa) And _
                    (TakakuY(TakakuCount - 1) >= TakakuY(1) - SakuzuGosa And TakakuY(TakakuCount - 1) <= TakakuY(1) + SakuzuGosa) Then
                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1 '重複始点終点ひとつ削除
                Else
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                '面積演算(倍の面積を返す）
                For I = 1 To TakakuCount - 1
                    If I = 1 Then
                        '始点
                        Tem = (TakakuX(I + 1) - TakakuX(TakakuCount - 1)) * TakakuY(I)
                    ElseIf I = TakakuCount - 1 Then
                        '終点
                        Tem = Tem + (TakakuX(1) - TakakuX(I - 1)) * TakakuY(I)
                    Else
                        '中間
                        Tem = Tem + (TakakuX(I + 1) - TakakuX(I - 1)) * TakakuY(I)
                    End If
                Next I
                '１本の面積を面積ラインに加算する
                Tem2 = Tem2 + Math.Abs(Tem)
            End If

        Next Kati
        'KobetuMensekiCount個別面積と面積ラインの総数が合致しない恐れあり

        Tem2 = Tem2 / 2000000
        Tem2 = Fix(Tem2 * 100 + 0.9) / 100
        Text床面積3.Text = Format(Tem2, "0.00")
        If Kaidate = 2 Then '３階建
            Textベタ基礎面.Text = Format(Tem2, "0.00")
        End If

    End Sub

    ''' <summary>
    ''' Row-1 floor weight: the three finish unit weights plus the load from Text床積載荷重1 are summed
    ''' and multiplied by the area in Text床面積1. For example, (0.5+0.3+0.2+1.8)*50 gives 140.00. The
    ''' area comes from whatever that box currently holds, computed or typed.
    ''' </summary>
    Private Sub Button床重量計算1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button床重量計算1.Click

        Dim D As Single = 0
        Dim Tem As Single = 0

        D = (Val(Text床仕上重量11.Text) + Val(Text床仕上重量12.Text) + Val(Text床仕上重量13.Text) + Val(Text床積載荷重1.Text)) * Val(Text床面積1.Text)
        ' Same round-up-to-hundredths rule as the inner-wall weights.
        D = Fix(D * 100 + 0.9) / 100
        Tem = Fix(Tem * 100 + 0.9) / 100
        Text床重量1.Text = Format(D, "0.00")
        ' The adopted-weight box receives the same value, and then the building total is
        ' recomputed.
        Text床採用重量1.Text = Format(D, "0.00")
        建物重量計算()
    End Sub

    ''' <summary>
    ''' Same as row 1, using the row-2 finish, load and area boxes.
    ''' </summary>
    Private Sub Button床重量計算2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button床重量計算2.Click

        Dim D As Single = 0
        Dim Tem As Single = 0

        D = (Val(Text床仕上重量21.Text) + Val(Text床仕上重量22.Text) + Val(Text床仕上重量23.Text) + Val(Text床積載荷重2.Text)) * Val(Text床面積2.Text)
        D = Fix(D * 100 + 0.9) / 100
        Tem = Fix(Tem * 100 + 0.9) / 100
        Text床重量2.Text = Format(D, "0.00")
        Text床採用重量2.Text = Format(D, "0.00")
        建物重量計算()
    End Sub

    ''' <summary>
    ''' Same as row 1, using the row-3 boxes and Text床面積3.
    ''' </summary>
    Private Sub Button床重量計算3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button床重量計算3.Click

        Dim D As Single = 0
        Dim Tem As Single = 0

        D = (Val(Text床仕上重量31.Text) + Val(Text床仕上重量32.Text) + Val(Text床仕上重量33.Text) + Val(Text床積載荷重3.Text)) * Val(Text床面積3.Text)
        D = Fix(D * 100 + 0.9) / 100
        Tem = Fix(Tem * 100 + 0.9) / 100
        Text床重量3.Text = Format(D, "0.00")
        Text床採用重量3.Text = Format(D, "0.00")
        建物重量計算()
    End Sub


End Class
