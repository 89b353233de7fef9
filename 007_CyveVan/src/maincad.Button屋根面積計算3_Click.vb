' Computes roof, solar-panel and attic areas and solar-panel weights, and writes each result,
' rounded to two decimals, into a text box on the form. The polygon area handlers first scan the
' shared MensekiData table for segment records with matching codes. If any exist, they chain each
' group's segments into a polygon in the shared TakakuX/TakakuY arrays and add up the shoelace
' areas; otherwise they fall back to previously stored area arrays. The weight handlers read the
' area back from the text box filled by the matching area button, so that button must run first or
' the box must be filled by hand.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.FileIO
Imports System.Type
Imports System.Math


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A record belongs to group cnt1 when its column 8 equals cnt1, and groups 1 to
    ''' KobetuMensekiCount are scanned. Here only records with column 0 = 2 and column 7 = 4 count.
    ''' </summary>
    Private Sub Button屋根面積計算3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button屋根面積計算3.Click
        Dim smp2 As Double
        Dim smp1 As Double
        Dim cnt1 As Integer
        Dim tempcnt As Integer

        smp2 = 0
        smp1 = 0
        '１階屋根面積数


        'ケース１
        '１階屋根ラインあり、その座標を抽出し、屋根面積を計算する。
        '基本的には先頭で入力されているはず
        '1階面積と同じ座標なので拾えるはず

        For cnt1 = 1 To KobetuMensekiCount
            For tempcnt = 0 To MensekiCount - 1
                ' This is a pre-scan only: one match in any group is enough to jump to the polygon
                ' path, and the loops do no other work.
                If MensekiData(tempcnt, 0) = 2 And MensekiData(tempcnt, 7) = 4 And MensekiData(tempcnt, 8) = cnt1 Then
                    GoTo Case1
                End If
            Next

        Next

        '１階屋根面積が入力されていない場合

        If 重床面積(1) = 0 And 重床面積(2) = 0 Then
            ' Reached only when no group has a matching segment record. If both stored floor areas
            ' are zero, there is nothing to fall back on.
            MessageBox.Show("１階の屋根ラインは、入力されていませんし、" & vbCr & "１～２階床面積の入力もされていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub


        Else
            ' The fallback area is first-floor minus second-floor area, e.g. 80.5 - 60.25 = 20.25.
            ' This still runs when only one of the two is zero, so a zero second floor yields the
            ' whole first-floor area.
            smp1 = Val(重床面積(1)) - Val(重床面積(2))

            ' A difference of zero or less, meaning the second floor is equal to or larger than
            ' the first, is shown as 0.00.
            If smp1 <= 0 Then
                MessageBox.Show("１階と２階が同じ面積なので、屋根面積は存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Text屋根面積3.Text = "0.00"

            Else
                MessageBox.Show("１階の屋根ラインは、入力されていませんので、" & vbCr & "入力済みの１階－２階床面積を採用します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Rounds to hundredths by adding 0.9 before truncating, so any remainder of at
                ' least a tenth of a hundredth rounds up: 20.256 gives 2025.6 + 0.9 = 2026.5,
                ' truncated to 2026, shown as 20.26; 20.2505 gives 2025.95, truncated to 2025,
                ' shown as 20.25. Every handler in this file uses the same rounding.
                smp1 = Fix(smp1 * 100 + 0.9) / 100
                Text屋根面積3.Text = Format(smp1, "0.00")

            End If

            ' This exit keeps the fallback from falling through into the Case1 label.
            Exit Sub

        End If


Case1:
        ' Each group is rebuilt from scratch, and TakakuX, TakakuY and TakakuCount are form-level,
        ' so every call overwrites them. smp1 keeps adding across groups and starts at 0 because
        ' the pre-scan never touches it.
        For cnt1 = 1 To KobetuMensekiCount
            'データ作成１（座標ナンバーからの座標取得）
            'データ作成１のデータから面積を計算 (データ作成２)
            TakakuCount = 1
            smp2 = 0
            ' Segments are taken in table order and treated as a chain, each starting where the
            ' previous one ended. The first segment supplies both its start (columns 1, 2) and its
            ' end (columns 4, 5) as vertices 1 and 2; later ones add only their end point.
            For tempcnt = 0 To MensekiCount - 1
                If MensekiData(tempcnt, 0) = 2 And MensekiData(tempcnt, 7) = 4 And MensekiData(tempcnt, 8) = cnt1 Then
                    ' TakakuCount = 1 means no segment has been taken yet for this group. After
                    ' that it always points one past the last filled vertex.
                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(tempcnt, 1)
                        TakakuY(1) = MensekiData(tempcnt, 2)
                        TakakuX(2) = MensekiData(tempcnt, 4)
                        TakakuY(2) = MensekiData(tempcnt, 5)
                        TakakuCount = 3
                    Else
                        TakakuX(TakakuCount) = MensekiData(tempcnt, 4)
                        TakakuY(TakakuCount) = MensekiData(tempcnt, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If

            Next

            ' TakakuCount stays 1 only when the group has no matching record, so empty groups add
            ' nothing to the total.
            If TakakuCount > 1 Then

                '始点と終点が同じ場合には、TakakuCount -1 
                If TakakuX(TakakuCount - 1) >= (TakakuX(1) - SakuzuGosa) And TakakuX(TakakuCount - 1) <= (TakakuX(1) + SakuzuGosa) And _
                    TakakuY(TakakuCount - 1) >= (TakakuY(1) - SakuzuGosa) And TakakuY(TakakuCount - 1) <= (TakakuY(1) + SakuzuGosa) Then

                    ' If the last end point lies within SakuzuGosa of the first vertex on both
                    ' axes, the ring is closed. The last point is snapped to the first vertex and
                    ' dropped from the count, leaving vertices 1 to TakakuCount-1 distinct.
                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1
                Else

                    ' Otherwise a copy of the first vertex is stored after the last one without
                    ' changing the count. The area loop reaches the first vertex through index 1
                    ' instead.
                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                '面積計算区間

                For tempcnt = 1 To TakakuCount - 1
                    ' Shoelace sum of x(i+1) - x(i-1) times y(i), which gives twice the signed
                    ' area, with the first and last vertices wrapping to each other. Example for
                    ' the square (0,0), (1000,0), (1000,1000), (0,1000): the terms are 0, 0,
                    ' -1000000 and -1000000, for a sum of -2000000.
                    If tempcnt = 1 Then
                        smp2 = (TakakuX(tempcnt + 1) - TakakuX(TakakuCount - 1)) * TakakuY(tempcnt)
                    ElseIf tempcnt = TakakuCount - 1 Then
                        smp2 = smp2 + ((TakakuX(1) - TakakuX(tempcnt - 1)) * TakakuY(tempcnt))
                    Else

                        smp2 = smp2 + ((TakakuX(tempcnt + 1) - TakakuX(tempcnt - 1)) * TakakuY(tempcnt))
                    End If

                Next

                ' Taking the absolute value makes each group's area independent of whether its
                ' segments run clockwise or counter-clockwise. Group areas are simply added, so
                ' overlapping groups are counted twice.
                smp1 = smp1 + Math.Abs(smp2)


            End If

        Next

        ' Halves the doubled shoelace sum and scales it by 1/1,000,000, so the square above gives
        ' 2000000 / 2000000 = 1.00.
        smp1 = smp1 / 2000000
        smp1 = Fix(smp1 * 100 + 0.9) / 100
        Text屋根面積3.Text = Format(smp1, "0.00")

    End Sub


    ''' <summary>
    ''' Copies the stored solar-panel area at index Kaidate + 1 into its text box. A zero entry only
    ''' shows a message and leaves the box unchanged.
    ''' </summary>
    Private Sub Button太陽Ｐ面積計算1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button太陽Ｐ面積計算1.Click
        Dim smp1 As Double
        smp1 = 0

        If 重太陽Ｐ面積(Kaidate + 1) = 0 Then
            MessageBox.Show("Ｒ階屋根の太陽光Ｐは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        Else

            smp1 = 重太陽Ｐ面積(Kaidate + 1)
            smp1 = Fix(smp1 * 100 + 0.9) / 100
            Text太陽Ｐ面積1.Text = Format(smp1, "0.00")


        End If


    End Sub

    ''' <summary>
    ''' The weight is the load typed in the load box times the area shown in the area box. Val reads
    ''' each box up to its first non-numeric character, so an empty box counts as 0 and the result
    ''' is 0.00.
    ''' </summary>
    Private Sub Button太陽Ｐ重量計算1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button太陽Ｐ重量計算1.Click
        Dim smp1 As Single
        smp1 = 0

        smp1 = Val(Text太陽Ｐ荷重1.Text)
        smp1 = smp1 * Val(Text太陽Ｐ面積1.Text)
        smp1 = Fix(smp1 * 100 + 0.9) / 100
        Text太陽Ｐ重量1.Text = Format(smp1, "0.00")

    End Sub

    ''' <summary>
    ''' Kaidate 2 reads index 2 and Kaidate 1 reads index 1. Any other value leaves tempcnt at 0 and
    ''' copies index 0 without the zero check.
    ''' </summary>
    Private Sub Button太陽Ｐ面積計算2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button太陽Ｐ面積計算2.Click
        Dim smp1 As Double
        Dim tempcnt As Integer

        tempcnt = 0
        smp1 = 0

        If Kaidate = 2 Then
            tempcnt = 2
            If 重太陽Ｐ面積(tempcnt) = 0 Then
                MessageBox.Show("２階屋根の太陽光Ｐは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

        ElseIf Kaidate = 1 Then
            tempcnt = 1
            If 重太陽Ｐ面積(tempcnt) = 0 Then
                MessageBox.Show("１階屋根の太陽光Ｐは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

        End If


        smp1 = 重太陽Ｐ面積(tempcnt)
        smp1 = Fix(smp1 * 100 + 0.9) / 100
        Text太陽Ｐ面積2.Text = Format(smp1, "0.00")

    End Sub

    Private Sub Button太陽Ｐ重量計算2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button太陽Ｐ重量計算2.Click
        Dim smp1 As Single
        smp1 = 0

        smp1 = Val(Text太陽Ｐ荷重2.Text)
        smp1 = smp1 * Val(Text太陽Ｐ面積2.Text)
        smp1 = Fix(smp1 * 100 + 0.9) / 100
        Text太陽Ｐ重量2.Text = Format(smp1, "0.00")

    End Sub

    ''' <summary>
    ''' Always reads index 1, whatever the value of Kaidate.
    ''' </summary>
    Private Sub Button太陽Ｐ面積計算3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button太陽Ｐ面積計算3.Click
        Dim smp1 As Double
        smp1 = 0

        If 重太陽Ｐ面積(1) = 0 Then
            MessageBox.Show("１階屋根の太陽光Ｐは、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        Else

            smp1 = 重太陽Ｐ面積(1)
            smp1 = Fix(smp1 * 100 + 0.9) / 100
            Text太陽Ｐ面積3.Text = Format(smp1, "0.00")


        End If

    End Sub

    ''' <summary>
    ''' Same calculation as the other weight buttons, using the third load and area boxes.
    ''' </summary>
    Private Sub Button太陽Ｐ重量計算3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button太陽Ｐ重量計算3.Click
        Dim smp1 As Single
        smp1 = 0

        smp1 = Val(Text太陽Ｐ荷重3.Text)
        smp1 = smp1 * Val(Text太陽Ｐ面積3.Text)
        smp1 = Fix(smp1 * 100 + 0.9) / 100
        Text太陽Ｐ重量3.Text = Format(smp1, "0.00")

    End Sub

    ''' <summary>
    ''' Same segment-polygon routine as the roof button, but it selects records with column 0 = 4
    ''' and column 7 = 3 and writes to the first attic box.
    ''' </summary>
    Private Sub Button小屋裏面積計算1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button小屋裏面積計算1.Click
        Dim smp2 As Double
        Dim smp1 As Double
        Dim cnt1 As Integer
        Dim tempcnt As Integer

        smp2 = 0
        smp1 = 0
        '小屋裏面積数


        'ケース１
        '小屋裏ラインあり、その座標を抽出し、小屋裏面積を計算する。
        '基本的には先頭で入力されているはず

        For cnt1 = 1 To KobetuMensekiCount
            For tempcnt = 0 To MensekiCount - 1
                If MensekiData(tempcnt, 0) = 4 And MensekiData(tempcnt, 7) = 3 And MensekiData(tempcnt, 8) = cnt1 Then
                    GoTo Case1
                End If
            Next

        Next

        '小屋裏面積が入力されていない場合

        If 重小屋裏面積(Kaidate + 1) = 0 Then
            ' No group has a matching record. The fallback is the stored attic area at index
            ' Kaidate + 1, taken as it is rather than as a difference.
            MessageBox.Show("Ｒ階屋根の小屋裏ラインは、入力されていませんし、" & vbCr & "小屋裏物置の入力もされていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub


        Else

            MessageBox.Show("Ｒ階屋根の小屋裏ラインは、入力されていませんので、" & vbCr & "入力済みの小屋裏面積を採用します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            smp1 = 重小屋裏面積(Kaidate + 1)
            smp1 = Fix(smp1 * 100 + 0.9) / 100
            Text小屋裏面積1.Text = Format(smp1, "0.00")

            Exit Sub

        End If


Case1:
        For cnt1 = 1 To KobetuMensekiCount
            'データ作成１（座標ナンバーからの座標取得）
            'データ作成１のデータから面積を計算 (データ作成２)
            TakakuCount = 1
            smp2 = 0
            For tempcnt = 0 To MensekiCount - 1
                If MensekiData(tempcnt, 0) = 4 And MensekiData(tempcnt, 7) = 3 And MensekiData(tempcnt, 8) = cnt1 Then
                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(tempcnt, 1)
                        TakakuY(1) = MensekiData(tempcnt, 2)
                        TakakuX(2) = MensekiData(tempcnt, 4)
                        TakakuY(2) = MensekiData(tempcnt, 5)
                        TakakuCount = 3
                    Else
                        TakakuX(TakakuCount) = MensekiData(tempcnt, 4)
                        TakakuY(TakakuCount) = MensekiData(tempcnt, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If

            Next

            If TakakuCount > 1 Then

                '始点と終点が同じ場合には、TakakuCount -1 
                If TakakuX(TakakuCount - 1) >= (TakakuX(1) - SakuzuGosa) And TakakuX(TakakuCount - 1) <= (TakakuX(1) + SakuzuGosa) And _
                    TakakuY(TakakuCount - 1) >= (TakakuY(1) - SakuzuGosa) And TakakuY(TakakuCount - 1) <= (TakakuY(1) + SakuzuGosa) Then

                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1
                Else

                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                '面積計算区間

                For tempcnt = 1 To TakakuCount - 1
                    If tempcnt = 1 Then
                        smp2 = (TakakuX(tempcnt + 1) - TakakuX(TakakuCount - 1)) * TakakuY(tempcnt)
                    ElseIf tempcnt = TakakuCount - 1 Then
                        smp2 = smp2 + ((TakakuX(1) - TakakuX(tempcnt - 1)) * TakakuY(tempcnt))
                    Else

                        smp2 = smp2 + ((TakakuX(tempcnt + 1) - TakakuX(tempcnt - 1)) * TakakuY(tempcnt))
                    End If

                Next

                smp1 = smp1 + Math.Abs(smp2)


            End If

        Next

        smp1 = smp1 / 2000000
        smp1 = Fix(smp1 * 100 + 0.9) / 100
        Text小屋裏面積1.Text = Format(smp1, "0.00")
    End Sub

    ''' <summary>
    ''' The column 0 code depends on Kaidate: 1 selects 2 and 2 selects 3. Any other Kaidate leaves
    ''' kcnt at 0, so records with column 0 = 0 are matched instead.
    ''' </summary>
    Private Sub Button小屋裏面積計算2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button小屋裏面積計算2.Click
        Dim smp2 As Double
        Dim smp1 As Double
        Dim cnt1 As Integer
        Dim tempcnt As Integer
        Dim kcnt As Integer

        smp2 = 0
        smp1 = 0
        kcnt = 0
        '小屋裏面積数

        If Kaidate = 1 Then
            kcnt = 2
        ElseIf Kaidate = 2 Then
            kcnt = 3
        End If

        'ケース１
        '小屋裏ラインあり、その座標を抽出し、小屋裏面積を計算する。
        '基本的には先頭で入力されているはず

        For cnt1 = 1 To KobetuMensekiCount
            For tempcnt = 0 To MensekiCount - 1
                If MensekiData(tempcnt, 0) = kcnt And MensekiData(tempcnt, 7) = 3 And MensekiData(tempcnt, 8) = cnt1 Then
                    GoTo Case1
                End If
            Next

        Next

        '小屋裏面積が入力されていない場合
        If kcnt = 3 Then
            ' The fallback index is kcnt minus 1: kcnt 3 reads stored attic area 2, and kcnt 2
            ' reads area 1.
            If 重小屋裏面積(2) = 0 Then
                MessageBox.Show("３階床位置の小屋裏ラインは、入力されていませんし、" & vbCr & "小屋裏物置の入力もされていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub

            Else

                MessageBox.Show("３階床位置の小屋裏ラインは、入力されていませんので、" & vbCr & "入力済みの小屋裏面積を採用します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                smp1 = 重小屋裏面積(2)
                smp1 = Fix(smp1 * 100 + 0.9) / 100
                Text小屋裏面積2.Text = Format(smp1, "0.00")
                Exit Sub
            End If

        ElseIf kcnt = 2 Then
            If 重小屋裏面積(1) = 0 Then
                MessageBox.Show("２階床位置の小屋裏ラインは、入力されていませんし、" & vbCr & "小屋裏物置の入力もされていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub

            Else

                MessageBox.Show("２階床位置の小屋裏ラインは、入力されていませんので、" & vbCr & "入力済みの小屋裏面積を採用します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                smp1 = 重小屋裏面積(1)
                smp1 = Fix(smp1 * 100 + 0.9) / 100
                Text小屋裏面積2.Text = Format(smp1, "0.00")

                Exit Sub
            End If

        End If

        ' Reached only when kcnt is neither 2 nor 3 and no record matched. It exits with no
        ' message, leaves the box unchanged, and keeps control from falling into Case1.
        Exit Sub

Case1:
        ' From here the routine matches the other two polygon area handlers, filtering on kcnt and
        ' writing to the second attic box.
        For cnt1 = 1 To KobetuMensekiCount
            'データ作成１（座標ナンバーからの座標取得）
            'データ作成１のデータから面積を計算 (データ作成２)
            TakakuCount = 1
            smp2 = 0
            For tempcnt = 0 To MensekiCount - 1
                If MensekiData(tempcnt, 0) = kcnt And MensekiData(tempcnt, 7) = 3 And MensekiData(tempcnt, 8) = cnt1 Then
                    If TakakuCount = 1 Then
                        TakakuX(1) = MensekiData(tempcnt, 1)
                        TakakuY(1) = MensekiData(tempcnt, 2)
                        TakakuX(2) = MensekiData(tempcnt, 4)
                        TakakuY(2) = MensekiData(tempcnt, 5)
                        TakakuCount = 3
                    Else
                        TakakuX(TakakuCount) = MensekiData(tempcnt, 4)
                        TakakuY(TakakuCount) = MensekiData(tempcnt, 5)
                        TakakuCount = TakakuCount + 1
                    End If
                End If

            Next

            If TakakuCount > 1 Then

                '始点と終点が同じ場合には、TakakuCount -1 
                If TakakuX(TakakuCount - 1) >= (TakakuX(1) - SakuzuGosa) And TakakuX(TakakuCount - 1) <= (TakakuX(1) + SakuzuGosa) And _
                    TakakuY(TakakuCount - 1) >= (TakakuY(1) - SakuzuGosa) And TakakuY(TakakuCount - 1) <= (TakakuY(1) + SakuzuGosa) Then

                    TakakuX(TakakuCount - 1) = TakakuX(1)
                    TakakuY(TakakuCount - 1) = TakakuY(1)
                    TakakuCount = TakakuCount - 1
                Else

                    TakakuX(TakakuCount) = TakakuX(1)
                    TakakuY(TakakuCount) = TakakuY(1)
                End If

                '面積計算区間

                For tempcnt = 1 To TakakuCount - 1
                    If tempcnt = 1 Then
                        smp2 = (TakakuX(tempcnt + 1) - TakakuX(TakakuCount - 1)) * TakakuY(tempcnt)
                    ElseIf tempcnt = TakakuCount - 1 Then
                        smp2 = smp2 + ((TakakuX(1) - TakakuX(tempcnt - 1)) * TakakuY(tempcnt))
                    Else

                        smp2 = smp2 + ((TakakuX(tempcnt + 1) - TakakuX(tempcnt - 1)) * TakakuY(tempcnt))
                    End If

                Next

                smp1 = smp1 + Math.Abs(smp2)


            End If

        Next

        smp1 = smp1 / 2000000
        smp1 = Fix(smp1 * 100 + 0.9) / 100
        Text小屋裏面積2.Text = Format(smp1, "0.00")


    End Sub


End Class
