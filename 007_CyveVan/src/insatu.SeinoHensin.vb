Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the eccentricity sheet of the performance display, one 67-unit block per storey, in
    ''' the layout of 偏心率算定 but from the Seino_ results (rigidity centre, torsional stiffness,
    ''' elastic radius, eccentric distance and ratio). The centre of gravity has no Seino_ value
    ''' and is read from JusinX/JusinY, as the plain sheet does.
    ''' </summary>
    Private Sub 性能表示偏心率出力(ByVal g As System.Drawing.Graphics)
        Dim myFont As System.Drawing.Font
        Dim fontsize1 As Single
        Dim p1 As Integer
        Dim PenB As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim x1, y1 As Single
        Dim sft As New System.Drawing.StringFormat()
        Dim sizeF As SizeF
        fontsize1 = 9
        myFont = New Font(InsatuFont, fontsize1, FontStyle.Regular)
        On Error GoTo PrintErr

        'タイトル行
        PenB.Width = 0.1
        Dim Reng As Integer
        Reng = 1
        For p1 = 1 To Kaidate + 1
            fontsize1 = 12
            myFont = New Font(InsatuFont, fontsize1, FontStyle.Regular)
            If p1 = 1 Then
                W = "１ 階 性 能 表 示 偏 心 率 計 算"
            ElseIf p1 = 2 Then
                W = "２ 階 性 能 表 示 偏 心 率 計 算"
            ElseIf p1 = 3 Then
                W = "３ 階 性 能 表 示 偏 心 率 計 算"
            End If
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + (180 - sizeF.Width) / 2
            y1 = PTop + 2 + 67 * (Reng - 1)
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            fontsize1 = 9
            myFont = New Font(InsatuFont, fontsize1, FontStyle.Regular)
            InjiTop = PTop + 8 + 67 * (Reng - 1)
            InjiWW1 = InjiTop
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            InjiTop = InjiTop + 3
            W = "性能表示 偏心率計算"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + (180 - sizeF.Width) / 2
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            InjiWW2 = InjiTop
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            InjiTop = InjiTop + 3
            W = "Ｘ方向"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 45 - sizeF.Width / 2
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "Ｙ方向"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 135 - sizeF.Width / 2
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            InjiTop = InjiTop + 3
            If Kaidate = 0 Or (Kaidate = 1 And p1 = 2) Or (Kaidate = 2 And p1 = 3) Then
                W = "重　　心　　Ｙg＝∑(Ａ･Ｙ)/∑Ａ"
            Else
                W = "重　　心　　Ｙg＝∑Ｗ･y/∑Ｗ"
            End If
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 5
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(JusinY(p1) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 80 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "m"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 83
            y1 = InjiTop - Math.Round(sizeF.Height / 2, 0)
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            x1 = PLeft + 173
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            If Kaidate = 0 Or (Kaidate = 1 And p1 = 2) Or (Kaidate = 2 And p1 = 3) Then
                W = "重　　心　　Ｘg＝∑(Ａ･Ｘ)/∑Ａ"
            Else
                W = "重　　心　　Ｘg＝∑Ｗ･x/∑Ｗ"
            End If
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 96
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(JusinX(p1) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 170 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            InjiTop = InjiTop + 3
            W = "剛　　心　　Ｙs＝∑(Ｌx・Ｙ)/∑Ｌx"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 5
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(Seino_GosinY(p1) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 80 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "m"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 83
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            x1 = PLeft + 173
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "剛　　心　　Ｘs＝∑(Ｌy・Ｘ)/∑Ｌy"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 96
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(Seino_GosinX(p1) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 170 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            InjiTop = InjiTop + 9
            W = "＿"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 50 - sizeF.Width
            y1 = InjiTop - 3 - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            x1 = PLeft + 73 - sizeF.Width
            y1 = InjiTop - 3 - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop - 6
            W = "偏心距離　　ｅｙ＝|Ｙg - Ｙs|"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 5
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(Seino_HensinKyoriX(p1) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 80 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "m"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 83
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            x1 = PLeft + 173
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "偏心距離　　ｅｘ＝|Ｘg - Ｘs|"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 96
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(Seino_HensinKyoriY(p1) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 170 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            InjiWW3 = InjiTop
            g.DrawLine(PenB, PLeft + 91, InjiWW2, PLeft + 91, InjiTop)
            InjiTop = InjiTop + 3
            W = "ねじり剛性　Ｋr＝∑(Ｌx・Ｙ )＋∑(Ｌy・Ｘ )"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 5
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            fontsize1 = 7
            myFont = New Font(InsatuFont, fontsize1, FontStyle.Regular)
            W = "2"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 49
            y1 = InjiTop + 1 - sizeF.Height
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 72
            y1 = InjiTop + 1 - sizeF.Height
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            fontsize1 = 9
            myFont = New Font(InsatuFont, fontsize1, FontStyle.Regular)
            W = Format((Seino_SumKabeNejiriX(p1) + Seino_SumKabeNejiriY(p1)) / 1000000, "0.000")
            If Len(W) < 10 Then
                W = Space(10 - Len(W)) & W
            End If
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 170 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            InjiWW2 = InjiTop
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            g.DrawLine(PenB, PLeft, InjiWW3, PLeft + 181, InjiWW3)
            InjiTop = InjiTop + 3
            W = "弾力半径　　ｒex＝√(Ｋr/∑Ｌx)"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 5
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(Seino_DanryokuHankeiX(p1) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 80 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "m"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 83
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            x1 = PLeft + 173
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "弾力半径　　ｒey＝√(Ｋr/∑Ｌy)"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 96
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(Seino_DanryokuHankeiY(p1) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 170 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            InjiTop = InjiTop + 3
            W = "偏 心 率　　Ｒex＝ｅy/ｒex"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 5
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(Fix(Seino_HensinRituX(p1) * 100 + 0.9) / 100, "0.00") '2013/04/02 四捨五入にするため"0.00"に変更
            W = W & "*"
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 80 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            W = Strings.Left(W, 9)
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "偏 心 率　　Ｒey＝ｅx/ｒey"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 96
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(Fix(Seino_HensinRituY(p1) * 100 + 0.9) / 100, "0.00") '2013/04/02 四捨五入にするため"0.00"に変更
            W = W & "*"
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 170 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            W = Strings.Left(W, 9)
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            g.DrawLine(PenB, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(PenB, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)
            g.DrawLine(PenB, PLeft + 91, InjiWW2, PLeft + 91, InjiTop)
            Reng = Reng + 1
        Next

        Exit Sub
PrintErr:
        fontsize1 = 72
        myFont = New Font("ＭＳ ゴシック", fontsize1, FontStyle.Bold)
        W = "Print Error"
        sizeF = g.MeasureString(W, myFont, 5000, sft)
        x1 = 105 - sizeF.Width / 2
        y1 = PTop + 140 - sizeF.Height / 2
        g.DrawString(W, myFont, Brushes.Silver, x1, y1)

    End Sub
End Class
