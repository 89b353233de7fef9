Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '軸組図 柱・壁（印刷用）
    ' Each frame is drawn in model units on the transform that 軸組図グリッド作図 or
    ' 斜め軸組図グリッド作図 leaves (model Y upward), with the storey bands of the screen view
    ' HasiraHyoji: floor 1 from 500 to 3000, floor 2 from 3300 to 6000, floor 3 from 6300 to 9000.

    ''' <summary>X direction: the frame on the Y grid line numbered YTori, plan X across.</summary>
    Private Sub 軸組図Ｘ方向柱壁表示(ByVal g As Graphics)
        Dim n As Integer
        For n = 1 To SinCount
            If SinData(n, 0) = 2 And SinData(n, 9) = YTori Then
                軸組図柱壁作図(g, 1, Val(SinData(n, 2)), 0, -99999999, 99999999)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>Y direction: the frame on the X grid line numbered XTori, plan Y across.</summary>
    Private Sub 軸組図Ｙ方向柱壁表示(ByVal g As Graphics)
        Dim n As Integer
        For n = 1 To SinCount
            If SinData(n, 0) = 1 And SinData(n, 9) = XTori Then
                軸組図柱壁作図(g, 2, Val(SinData(n, 1)), 0, -99999999, 99999999)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>Diagonal line NTori of kind 3: plan X across, Y = a + b·X between its ends.</summary>
    Private Sub 斜め軸組図柱壁表示水平(ByVal g As Graphics)
        Dim b As Double = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))
        軸組図柱壁作図(g, 1, NanameSinData(NTori, 2) - b * NanameSinData(NTori, 1), b, Math.Min(NanameSinData(NTori, 1), NanameSinData(NTori, 3)), Math.Max(NanameSinData(NTori, 1), NanameSinData(NTori, 3)))
    End Sub

    ''' <summary>Diagonal line NTori of kind 4: plan Y across, X = a + b·Y between its ends.</summary>
    Private Sub 斜め軸組図柱壁表示垂直(ByVal g As Graphics)
        Dim b As Double = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))
        軸組図柱壁作図(g, 2, NanameSinData(NTori, 1) - b * NanameSinData(NTori, 2), b, Math.Min(NanameSinData(NTori, 2), NanameSinData(NTori, 4)), Math.Max(NanameSinData(NTori, 2), NanameSinData(NTori, 4)))
    End Sub

    ''' <summary>
    ''' Draws the columns and walls of one frame. hoko 1 takes plan X across and the line Y = a + b·X;
    ''' hoko 2 takes plan Y across and the line X = a + b·Y; lo to hi bounds the across value.
    ''' Walls (types 4, 41, 6) get a column outline at each end on the line; a type 4 wall with both
    ''' ends on it gets its panel: hatching and braces chosen by column 10, as the screen's
    ''' SujikaiHyoji, and its ratio (column 9) as text. Through columns (type 8) are filled over the
    ''' storeys whose walls meet them, other columns (type 9) over their own storey.
    ''' </summary>
    Private Sub 軸組図柱壁作図(ByVal g As Graphics, ByVal hoko As Integer, ByVal a As Double, ByVal b As Double, ByVal lo As Double, ByVal hi As Double)
        Dim j, i, f As Integer
        Dim u1, u2 As Single
        Dim Shita() As Integer = {0, 500, 3300, 6300}
        Dim Ue() As Integer = {0, 3000, 6000, 9000}
        Dim r As Rectangle
        Dim Kaburi(3) As Boolean
        Dim myPen As New Pen(Brushes.Black)
        Dim KabePen As New Pen(Brushes.Black)
        Dim HasiraBrush As Brush = Brushes.Black
        Dim KanBrush As Brush = Brushes.Black
        Dim hb As Drawing2D.HatchBrush
        Dim fontdata As Font
        Dim strFormat As New StringFormat()
        Dim calcsize As SizeF

        If Checkカラー印刷.Checked = True Then
            myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
            KabePen = New Pen(Brushes.Red)
            HasiraBrush = Brushes.Red
            KanBrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
        End If
        myPen.Width = 1000 / 50
        KabePen.Width = 1000 / 50
        hb = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, KabePen.Color, Color.White)
        fontdata = New Font(If(InsatuFont = "ＭＳ ゴシック", "ＭＳ Ｐゴシック", "ＭＳ Ｐ明朝"), 250, FontStyle.Regular)

        For j = 1 To LineCount
            f = Val(CadData(j, 8))
            If f < 1 Or f > 3 Then Continue For
            If CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6 Then
                u1 = 軸組図横位置(hoko, CadData(j, 1), CadData(j, 2))
                u2 = 軸組図横位置(hoko, CadData(j, 3), CadData(j, 4))
                If 軸組図線上(hoko, a, b, lo, hi, CadData(j, 1), CadData(j, 2)) Then
                    g.DrawRectangle(myPen, Int(u1) - 50, Shita(f), 100, Ue(f) - Shita(f))
                Else
                    u1 = Single.NaN
                End If
                ' Type 6 is matched by its start point only.
                If CadData(j, 0) <> 6 And 軸組図線上(hoko, a, b, lo, hi, CadData(j, 3), CadData(j, 4)) Then
                    g.DrawRectangle(myPen, Int(u2) - 50, Shita(f), 100, Ue(f) - Shita(f))
                Else
                    u2 = Single.NaN
                End If
                If CadData(j, 0) <> 4 Or Single.IsNaN(u1) Or Single.IsNaN(u2) Then Continue For

                ' Walls under 899 long are left out unless Miman900Chk, or RenkabeChk keeps them.
                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))
                If Miman900Chk = False And SumSyahen < 899 Then
                    If DFRenkabe = False Then Continue For
                    RenkabeDATAChk(0) = CadData(j, 0)
                    For i = 1 To 4
                        RenkabeDATAChk(i) = CadData(j, i)
                    Next
                    RenkabeDATAChk(5) = CadData(j, 8)
                    RenkabeDATAChk(6) = CadData(j, 12)
                    Call RenkabeChk()
                    If Renkabe = False Then Continue For
                End If

                ' The panel is pulled in 100 from each column and 50 from each end of the band.
                r.X = Int(Math.Min(u1, u2)) + 100
                r.Width = Int(Math.Abs(u2 - u1)) - 200
                r.Y = Shita(f) + 50
                r.Height = Ue(f) - Shita(f) - 100
                If r.Width <= 0 Then Continue For
                Select Case Val(CadData(j, 10))
                    Case 0
                        Continue For
                    Case 4, 8 To 18
                        g.FillRectangle(hb, r)
                End Select
                Select Case Val(CadData(j, 10))
                    Case 1, 3, 5, 7, 9, 11, 12, 14, 16, 18
                        g.DrawLine(KabePen, r.Left, r.Top, r.Right, r.Bottom)
                End Select
                Select Case Val(CadData(j, 10))
                    Case 2, 3, 6, 7, 10, 11, 13, 15, 17, 18
                        g.DrawLine(KabePen, r.Left, r.Bottom, r.Right, r.Top)
                End Select

                W = Format(Val(CadData(j, 9)), "0.00")
                g.ScaleTransform(1, -1)
                calcsize = g.MeasureString(W, fontdata, 4000, strFormat)
                g.FillRectangle(Brushes.White, r.X + (r.Width - calcsize.Width) / 2, CSng(-(r.Y + r.Height / 2) - calcsize.Height / 2), calcsize.Width, calcsize.Height)
                g.DrawString(W, fontdata, Brushes.Black, r.X + (r.Width - calcsize.Width) / 2, -(r.Y + r.Height / 2) - calcsize.Height / 2)
                g.ScaleTransform(1, -1)
            End If
        Next

        ' Columns are drawn last, over the wall outlines.
        For j = 1 To LineCount
            If (CadData(j, 0) = 8 Or CadData(j, 0) = 9) And 軸組図線上(hoko, a, b, lo, hi, CadData(j, 1), CadData(j, 2)) Then
                u1 = 軸組図横位置(hoko, CadData(j, 1), CadData(j, 2))
                If CadData(j, 0) = 9 Then
                    f = Val(CadData(j, 8))
                    If f >= 1 And f <= 3 Then g.FillRectangle(KanBrush, Int(u1) - 60, Shita(f), 120, Ue(f) - Shita(f))
                Else
                    ' A through column spans each storey whose wall ends meet it, each storey
                    ' overlapping the floor level above: floor 1 500 to 3300, 2 3000 to 6000, 3 6000
                    ' to 9000.
                    For f = 1 To 3
                        Kaburi(f) = False
                    Next
                    For i = 1 To LineCount
                        f = Val(CadData(i, 8))
                        If f >= 1 And f <= 3 And (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) Then
                            If (Math.Abs(CadData(i, 1) - CadData(j, 1)) <= SakuzuGosa And Math.Abs(CadData(i, 2) - CadData(j, 2)) <= SakuzuGosa) _
                            Or (CadData(i, 0) <> 6 And Math.Abs(CadData(i, 3) - CadData(j, 1)) <= SakuzuGosa And Math.Abs(CadData(i, 4) - CadData(j, 2)) <= SakuzuGosa) Then
                                Kaburi(f) = True
                            End If
                        End If
                    Next
                    For f = 1 To 3
                        If Kaburi(f) Then g.FillRectangle(HasiraBrush, CInt(Int(u1) - 60), If(f = 1, 500, Ue(f - 1)), 120, If(f = 1, 3300, Ue(f)) - If(f = 1, 500, Ue(f - 1)))
                    Next
                End If
            End If
        Next
    End Sub

    Private Function 軸組図横位置(ByVal hoko As Integer, ByVal px As Object, ByVal py As Object) As Single
        Return If(hoko = 1, Val(px), Val(py))
    End Function

    ''' <summary>True when the plan point lies on the frame's line within SakuzuGosa, measured along the plan axis that is not across.</summary>
    Private Function 軸組図線上(ByVal hoko As Integer, ByVal a As Double, ByVal b As Double, ByVal lo As Double, ByVal hi As Double, ByVal px As Object, ByVal py As Object) As Boolean
        Dim u As Double = If(hoko = 1, Val(px), Val(py))
        Dim v As Double = If(hoko = 1, Val(py), Val(px))
        Return u >= lo - SakuzuGosa And u <= hi + SakuzuGosa And Math.Abs(v - (a + b * u)) <= SakuzuGosa
    End Function

End Class
