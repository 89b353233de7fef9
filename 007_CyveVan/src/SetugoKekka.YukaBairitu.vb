Option Strict Off
Option Explicit On

Partial Public Class SetugoKekka

    ' 床倍率の表の欄の左端（(1)～(10)、右端 644）
    Private ReadOnly 床倍率欄() As Integer = {10, 44, 104, 164, 234, 314, 384, 464, 534, 574, 644}

    ''' <summary>
    ''' 床倍率の確認の表（KaiHyoji 0:１階 1:２階）を PictureBox1 に描く。YukaBairituSantei の表を
    ''' 火打構面の表と同じ順（Ｘは位置の大きい方から、Ｙは小さい方から）に、耐力壁線の名前の行と
    ''' 次の壁線までの区画の値の行を交互に描く。
    ''' </summary>
    Private Sub TairyokuHyoIchiran2()
        Dim g As Graphics
        Dim myFont As Font
        Dim KD(,) As Object
        Dim Ichi() As Double
        Dim Gyo() As Integer
        Dim Hoko, d, i, n As Integer
        Dim y, y0 As Single
        Dim Midasi1() As String = {"方向", "耐力壁線", "区画符号", "壁線間", "床仕様", "火打", "平均存在", "必要", "判定", "必要接合"}
        Dim Midasi2() As String = {"", "", "", "距離(m)", "", "床倍率", "床倍率", "床倍率", "", "部倍率"}

        ' The width is fixed so that the 644 right edge of 床倍率欄 plus a 10 px margin fits, and
        ' LineWidth 634 makes each horizontal rule run from 10 to 644.
        PictureBox1.Width = 654
        LineWidth = 634
        ' A box under 10 px high is left undrawn.
        If PictureBox1.Height < 10 Then Exit Sub
        PictureBox1.Image = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        g = Graphics.FromImage(PictureBox1.Image)
        g.Clear(Color.White)
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit

        myFont = New Font("ＭＳ ゴシック", 14, FontStyle.Bold)
        g.DrawString(IIf(KaiHyoji = 0, "１階", "２階"), myFont, Brushes.Black, 44, 4)
        myFont = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)

        ' The header band runs from y0 to y0 + 48, with its three text rows centred at 38, 52 and
        ' 66.
        y0 = 28
        g.DrawLine(Pens.Black, 10, y0, 10 + LineWidth, y0)
        For d = 0 To 9
            床倍率欄文字(g, myFont, d, "(" & (d + 1) & ")", y0 + 10)
            床倍率欄文字(g, myFont, d, Midasi1(d), y0 + 24)
            床倍率欄文字(g, myFont, d, Midasi2(d), y0 + 38)
        Next
        y = y0 + 48
        g.DrawLine(Pens.Black, 10, y, 10 + LineWidth, y)

        For Hoko = 1 To 2
            If KaiHyoji = 0 Then
                KD = IIf(Hoko = 1, YukaBairituKeisan1X, YukaBairituKeisan1Y)
                ' Val accepts the count whether it is stored as text or as a number.
                n = Val(IIf(Hoko = 1, YukaBairituCount1X, YukaBairituCount1Y))
            Else
                KD = IIf(Hoko = 1, YukaBairituKeisan2X, YukaBairituKeisan2Y)
                n = Val(IIf(Hoko = 1, YukaBairituCount2X, YukaBairituCount2Y))
            End If
            床倍率欄文字(g, myFont, 0, IIf(Hoko = 1, "Ｘ", "Ｙ"), y + 10)

            ' Math.Max keeps both arrays at one element or more when n is 0.
            ReDim Ichi(Math.Max(n - 1, 0)), Gyo(Math.Max(n - 1, 0))
            For d = 0 To n - 1
                ' X positions are negated so that the ascending sort puts the largest first. For
                ' example, 0, 3640 and 7280 sort as -7280, -3640, 0, so the 7280 line comes first.
                Ichi(d) = IIf(Hoko = 1, -Val(KD(d, 1)), Val(KD(d, 1)))
                Gyo(d) = d
            Next
            ' Array.Sort with two arrays reorders Gyo along with its keys in Ichi, so Gyo(d) gives
            ' the KD row for each sorted place.
            If n > 1 Then Array.Sort(Ichi, Gyo)

            ' Wall-line names sit at 17 px steps. The section row for the same row i sits 9 px
            ' lower, between that line and the next. Column 9 is divided by 1000 for the (m)
            ' column, so 3640 shows as 3.64.
            For d = 0 To n - 1
                i = Gyo(d)
                床倍率欄文字(g, myFont, 1, 床倍率壁線名(Hoko, KD(i, 0)), y + 10 + d * 17)
                ' The last wall line has no next line, so it gets no section row.
                If d = n - 1 Then Exit For
                床倍率欄文字(g, myFont, 2, KD(i, 3), y + 19 + d * 17)
                床倍率欄文字(g, myFont, 3, Format(Val(KD(i, 9)) / 1000, "0.00"), y + 19 + d * 17)
                床倍率欄文字(g, myFont, 4, KD(i, 16) & IIf(KD(i, 20) & "" = "", "", " / " & KD(i, 20)), y + 19 + d * 17)
                床倍率欄文字(g, myFont, 5, IIf(Val(KD(i, 8)) > 0, Format(Val(KD(i, 8)), "0.00"), ""), y + 19 + d * 17)
                床倍率欄文字(g, myFont, 6, Format(Val(KD(i, 24)), "0.00"), y + 19 + d * 17)
                床倍率欄文字(g, myFont, 7, Format(Val(KD(i, 25)), "0.00"), y + 19 + d * 17)
                床倍率欄文字(g, myFont, 8, IIf(Val(KD(i, 24)) >= Val(KD(i, 25)), "OK", "NG"), y + 19 + d * 17)
                床倍率欄文字(g, myFont, 9, Format(Val(KD(i, 27)), "0.00"), y + 19 + d * 17)
            Next
            ' A block of n rows takes n × 17 + 4 px, so 3 rows take 55. With n = 0 it still takes
            ' 21 px for the Ｘ/Ｙ label.
            y = y + Math.Max(n, 1) * 17 + 4
            g.DrawLine(Pens.Black, 10, y, 10 + LineWidth, y)
        Next

        ' The 11 boundaries draw the 10 column rules from the top rule to the last y.
        For d = 0 To 10
            g.DrawLine(Pens.Black, 床倍率欄(d), y0, 床倍率欄(d), y)
        Next
        g.Dispose()
        PictureBox1.Refresh()
    End Sub

    ''' <summary>Writes text centred in column c (0 to 9) on the line y.</summary>
    Private Sub 床倍率欄文字(ByVal g As Graphics, ByVal f As Font, ByVal c As Integer, ByVal moji As Object, ByVal y As Single)
        ' Appending "" turns Nothing or a number into text before it is measured.
        Dim sz As SizeF = g.MeasureString(moji & "", f, 1000, New StringFormat())
        ' Text is centred between the column edges. In column 0, text 14 px wide starts at (10 +
        ' 44 − 14) / 2 = 20.
        g.DrawString(moji & "", f, Brushes.Black, (床倍率欄(c) + 床倍率欄(c + 1) - sz.Width) / 2, y - sz.Height / 2)
    End Sub

    ''' <summary>The name of bearing-wall line n as the 火打 table writes it: X-direction lines are Y grid lines and the reverse.</summary>
    Private Function 床倍率壁線名(ByVal Hoko As Integer, ByVal n As Object) As String
        Dim v As Integer
        ' The naming setting comes from the crossing direction, because X wall lines are named by
        ' Y grid lines.
        Dim Jikumei As Integer = IIf(Hoko = 1, YJikumei, XJikumei)
        床倍率壁線名 = ""
        ' The last SinData row in the crossing direction whose column 9 equals n gives the name.
        ' If n ≤ 0 or no row matches, the result is "".
        If maincad.任意軸名ToolStripMenuItem.Checked = True Then
            For v = 1 To SinCount
                If Val(n) > 0 And SinData(v, 0) = 3 - Hoko And SinData(v, 9) = Val(n) Then 床倍率壁線名 = SinData(v, 18)
            Next
        ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Or Jikumei = 0 Then
            床倍率壁線名 = IIf(Hoko = 1, "Y", "X") & n
        ElseIf Jikumei = 3 Then
            床倍率壁線名 = n & ""
        Else
            ' JikumeiHenko reads JikumeiHoko and JikumeiSuji and leaves its result in JikuNameHen,
            ' so both must be set before the call.
            JikumeiHoko = 3 - Hoko
            JikumeiSuji = n
            JikumeiHenko()
            床倍率壁線名 = JikuNameHen
        End If
    End Function

End Class
