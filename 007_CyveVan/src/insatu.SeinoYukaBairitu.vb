Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ' Left edges of the ten columns of the 床倍率 sheet, in mm on A3 (scaled by Pbairitu).
    Private ReadOnly 床倍率欄左() As Single = {0, 15, 40, 65, 125, 165, 210, 255, 295, 335, 380}

    ''' <summary>The floor-rigidity sheet of the 1st storey (PrintDocument2).</summary>
    Private Sub 性能表示床倍率１階(ByVal g As Graphics)
        性能表示床倍率作図(g, 1, YukaBairituKeisan1X, YukaBairituCount1X, YukaBairituKeisan1Y, YukaBairituCount1Y)
    End Sub

    ''' <summary>The floor-rigidity sheet of the 2nd storey (PrintDocument2).</summary>
    Private Sub 性能表示床倍率２階(ByVal g As Graphics)
        性能表示床倍率作図(g, 2, YukaBairituKeisan2X, YukaBairituCount2X, YukaBairituKeisan2Y, YukaBairituCount2Y)
    End Sub

    ''' <summary>
    ''' Draws the 床倍率 check of one storey, X then Y, in the manner of 性能表示火打ち構面計算: one
    ''' row per bearing-wall line, ordered by its position (column 1), X lines from the last to the
    ''' first, named first, then the values of the zone up to the next line drawn between the two.
    ''' The last line gets only its name. Columns of YukaBairituKeisan read here: 0 line number, 1 position,
    ''' 3 zone mark, 9 distance to the next line (mm), 16 and 20 the floor specifications of the two
    ''' sides, 8 the ratio the corner braces give, 24 the mean existing floor ratio (23), 25 the
    ''' required floor ratio, 27 the required joint ratio (26). Sizes scale with Pbairitu, which
    ''' ヘッダー作図２ sets for A3 (1) or A4 (0.7); InjiTop is left below the table for
    ''' 性能表示床小屋梁継手仕口チェック.
    ''' </summary>
    Private Sub 性能表示床倍率作図(ByVal g As Graphics, ByVal kai As Integer, ByVal DX(,) As Object, ByVal CountX As Object, ByVal DY(,) As Object, ByVal CountY As Object)
        Dim pn As New Pen(Color.Black)
        Dim WKfont As Font
        Dim SFormat As New StringFormat()
        Dim WWID As SizeF
        Dim hoko, d, i, n As Integer
        Dim KD(,) As Object
        Dim Midasi() As String = {"方向", "耐力壁線", "区画符号", "壁線間距離(m)", "床仕様", "火打床倍率", "平均存在床倍率", "必要床倍率", "判　定", "必要接合部倍率"}
        Dim Ichi() As Double
        Dim Gyo() As Integer
        Dim Y0 As Single

        On Error GoTo PrintErr

        pn.Width = 0.1
        WKfont = New Font(InsatuFont, 12 * Pbairitu, FontStyle.Regular)
        W = Mid("１２３", kai, 1) & " 階　床 倍 率 の 確 認"
        WWID = g.MeasureString(W, WKfont, 3000, SFormat)
        g.DrawString(W, WKfont, Brushes.Black, PLeft + (床倍率欄左(10) * Pbairitu - WWID.Width) / 2, PTop + 2)

        WKfont = New Font(InsatuFont, 9 * Pbairitu, FontStyle.Regular)
        InjiTop = PTop + 10 * Pbairitu
        InjiWW1 = InjiTop
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 床倍率欄左(10) * Pbairitu, InjiTop)
        For d = 0 To 9
            W = "(" & (d + 1) & ")"
            WWID = g.MeasureString(W, WKfont, 3000, SFormat)
            g.DrawString(W, WKfont, Brushes.Black, PLeft + ((床倍率欄左(d) + 床倍率欄左(d + 1)) * Pbairitu - WWID.Width) / 2, InjiTop + 1 * Pbairitu)
            W = Midasi(d)
            WWID = g.MeasureString(W, WKfont, 3000, SFormat)
            g.DrawString(W, WKfont, Brushes.Black, PLeft + ((床倍率欄左(d) + 床倍率欄左(d + 1)) * Pbairitu - WWID.Width) / 2, InjiTop + 5 * Pbairitu)
        Next
        InjiTop += 10 * Pbairitu
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 床倍率欄左(10) * Pbairitu, InjiTop)

        For hoko = 1 To 2
            If hoko = 1 Then
                KD = DX
                n = Val(CountX)
            Else
                KD = DY
                n = Val(CountY)
            End If
            Y0 = InjiTop
            W = If(hoko = 1, "Ｘ", "Ｙ")
            WWID = g.MeasureString(W, WKfont, 3000, SFormat)
            g.DrawString(W, WKfont, Brushes.Black, PLeft + (床倍率欄左(1) * Pbairitu - WWID.Width) / 2, InjiTop + 4 * Pbairitu - WWID.Height / 2)

            ' X lines are walked from the largest position down, Y lines from the smallest up.
            ReDim Ichi(Math.Max(n - 1, 0)), Gyo(Math.Max(n - 1, 0))
            For i = 0 To n - 1
                Ichi(i) = If(hoko = 1, -Val(KD(i, 1)), Val(KD(i, 1)))
                Gyo(i) = i
            Next
            If n > 1 Then Array.Sort(Ichi, Gyo)

            For d = 0 To n - 1
                InjiTop = Y0 + (d * 8 + 4) * Pbairitu
                W = 耐力壁線名(hoko, KD(Gyo(d), 0))
                g.DrawString(W, WKfont, Brushes.Black, PLeft + (床倍率欄左(1) + 2) * Pbairitu, InjiTop - WWID.Height / 2)
            Next
            ' The zone up to the next line sits half a row lower; the last line has none.
            For d = 0 To n - 2
                i = Gyo(d)
                InjiTop = Y0 + (d * 8 + 8) * Pbairitu
                性能表示床倍率欄(g, WKfont, 2, KD(i, 3))
                性能表示床倍率欄(g, WKfont, 3, Format(Val(KD(i, 9)) / 1000, "0.00"))
                性能表示床倍率欄(g, WKfont, 4, KD(i, 16) & If(KD(i, 20) & "" = "", "", " / " & KD(i, 20)))
                性能表示床倍率欄(g, WKfont, 5, If(Val(KD(i, 8)) > 0, Format(Val(KD(i, 8)), "0.00"), ""))
                性能表示床倍率欄(g, WKfont, 6, Format(Val(KD(i, 24)), "0.00"))
                性能表示床倍率欄(g, WKfont, 7, Format(Val(KD(i, 25)), "0.00"))
                性能表示床倍率欄(g, WKfont, 8, If(Val(KD(i, 24)) >= Val(KD(i, 25)), "OK", "NG"))
                性能表示床倍率欄(g, WKfont, 9, Format(Val(KD(i, 27)), "0.00"))
            Next
            InjiTop = Y0 + Math.Max(n, 1) * 8 * Pbairitu
            g.DrawLine(pn, PLeft, InjiTop, PLeft + 床倍率欄左(10) * Pbairitu, InjiTop)
        Next

        For d = 0 To 10
            g.DrawLine(pn, PLeft + 床倍率欄左(d) * Pbairitu, InjiWW1, PLeft + 床倍率欄左(d) * Pbairitu, InjiTop)
        Next
        Exit Sub

PrintErr:
        WKfont = New Font("ＭＳ ゴシック", 72, FontStyle.Bold)
        W = "Print Error"
        WWID = g.MeasureString(W, WKfont, 5000, SFormat)
        g.DrawString(W, WKfont, Brushes.Silver, 150 - WWID.Width / 2, PTop + 100 - WWID.Height / 2)
    End Sub

    ''' <summary>Writes text centred in column c (0 to 9) on the line InjiTop; W keeps the text.</summary>
    Private Sub 性能表示床倍率欄(ByVal g As Graphics, ByVal f As Font, ByVal c As Integer, ByVal moji As Object)
        Dim sz As SizeF
        W = moji & ""
        sz = g.MeasureString(W, f, 3000, New StringFormat())
        g.DrawString(W, f, Brushes.Black, PLeft + ((床倍率欄左(c) + 床倍率欄左(c + 1)) * Pbairitu - sz.Width) / 2, InjiTop - sz.Height / 2)
    End Sub

    ''' <summary>The name of bearing-wall line n as the 火打 sheet writes it: X-direction lines are Y grid lines and the reverse.</summary>
    Private Function 耐力壁線名(ByVal hoko As Integer, ByVal n As Object) As String
        Dim v As Integer
        Dim jiku As String = If(hoko = 1, "Y", "X")
        Dim Jikumei As Integer = If(hoko = 1, YJikumei, XJikumei)
        耐力壁線名 = ""
        If maincad.任意軸名ToolStripMenuItem.Checked = True Then
            For v = 1 To SinCount
                If Val(n) > 0 And SinData(v, 0) = 3 - hoko And SinData(v, 9) = Val(n) Then 耐力壁線名 = SinData(v, 18)
            Next
        ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Or Jikumei = 0 Then
            耐力壁線名 = jiku & n
        ElseIf Jikumei = 3 Then
            耐力壁線名 = n & ""
        Else
            JikumeiHoko = 3 - hoko
            JikumeiSuji = n
            JikumeiHenko()
            耐力壁線名 = JikuNameHen
        End If
    End Function

End Class
