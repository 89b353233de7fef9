' Draws the wall and column overlay for the current floor Kaisu from the shared CadData rows onto
' the shared Graphics g. In CadData, column 0 is the element kind, columns 1–4 are endpoint
' coordinates and column 8 is the floor. A first pass draws the floor below in gray. A second pass
' draws current-floor kind-4 walls colored by TyokkaKabeHantei. A third pass, skipped in framing
' mode, marks wall and column points colored by TyokkaHasiraHantei. Both checks share the
' TyokkaZahyo array: this code clears slot 0 and fills slots 1–5, then reads slot 0 back, where
' zero gives red and any other value gives blue.
Option Strict Off
Option Explicit On

Imports System
Imports Microsoft.VisualBasic.PowerPacks
Imports System.math


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The gray pen and brush created here are swapped for red or blue ones during the passes. Each
    ''' swap disposes the old object first, and Finally disposes whichever pair is current at the
    ''' end.
    ''' </summary>
    Private Sub TyokkaKabeHasiraHyoji()
        Dim KabeZahyo() As Integer
        Dim i As Integer
        Dim kx, ky As Object
        Dim j As Integer
        Dim HanteiFlg As Boolean
        Dim a0 As Object
        Dim yp As New Drawing.Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        Dim yb As New Drawing.SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))
        Dim GetuRect As Rectangle
        ' Slots 1–4 hold one row's endpoints as integers, and slots 5–6 hold the perpendicular
        ' offset for a diagonal wall. Slot 0 is never used.
        ReDim KabeZahyo(0 To 6)
        Try
        ' Exit Sub inside Try still runs Finally, so the pen and brush are disposed. On floor 1
        ' nothing is drawn here at all, current-floor walls included.
        If Kaisu = 1 Then Exit Sub
        If LineCount = 0 Then Exit Sub
        '手書き＜＝＞登録差異注意
        For i = 1 To LineCount
            ' The checkbox is tested for every row. When checked, walls are drawn as 150-wide
            ' outlines; otherwise they are drawn as solid lines with end squares.
            If Check枠組壁工法.Checked = True Then
                yp.Width = 40
                If CadData(i, 8) = Kaisu - 1 And CadData(i, 0) = 4 Then
                    If CadData(i, 1) = CadData(i, 3) Then '左右に引いた場合
                        ' The X endpoints are equal, so the outline is centered on that X. For
                        ' example, x=1000 with y from 2000 to 500 gives X=925, Y=500, width 150
                        ' and height 1500.
                        GetuRect.X = Int(Val(CadData(i, 1))) - (150 / 2)
                        GetuRect.Y = Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4))))
                        GetuRect.Width = 150
                        GetuRect.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                        g.DrawRectangle(yp, GetuRect)
                    ElseIf CadData(i, 2) = CadData(i, 4) Then '上下に引いた場合
                        GetuRect.X = Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3))))
                        GetuRect.Y = Int(Val(CadData(i, 2))) - (150 / 2)
                        GetuRect.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                        GetuRect.Height = 150
                        g.DrawRectangle(yp, GetuRect)
                    Else '斜めに工事の場合
                        kx = Val(CadData(i, 1)) - Val(CadData(i, 3))
                        ky = Val(CadData(i, 2)) - Val(CadData(i, 4))
                        ' This branch runs only when both X and Y differ, so the length is never
                        ' zero. a0 scales the wall vector down to a length of 75, which is half
                        ' the 150 width.
                        a0 = (150 / 2) / Math.Sqrt(kx ^ 2 + ky ^ 2)
                        For j = 1 To 4
                            KabeZahyo(j) = Int(Val(CadData(i, j)))
                        Next j
                        ' Example: (0,0)-(3000,4000) gives kx=-3000, ky=-4000, length 5000,
                        ' a0=0.015, so slot 5=-45 and slot 6=-60. The sides then start at (-60,45)
                        ' and (60,-45), each 75 from the axis.
                        KabeZahyo(5) = Int(kx * a0)
                        KabeZahyo(6) = Int(ky * a0)
                        '↑から↓－－で囲う壁を表現
                        g.DrawLine(yp, KabeZahyo(1) + KabeZahyo(6), KabeZahyo(2) - KabeZahyo(5), KabeZahyo(3) + KabeZahyo(6), KabeZahyo(4) - KabeZahyo(5))
                        g.DrawLine(yp, KabeZahyo(1) - KabeZahyo(6), KabeZahyo(2) + KabeZahyo(5), KabeZahyo(3) - KabeZahyo(6), KabeZahyo(4) + KabeZahyo(5))
                        ' The last two lines close the parallelogram across each end, joining the
                        ' two offset sides.
                        g.DrawLine(yp, KabeZahyo(1) + KabeZahyo(6), KabeZahyo(2) - KabeZahyo(5), KabeZahyo(1) - KabeZahyo(6), KabeZahyo(2) + KabeZahyo(5))
                        g.DrawLine(yp, KabeZahyo(3) + KabeZahyo(6), KabeZahyo(4) - KabeZahyo(5), KabeZahyo(3) - KabeZahyo(6), KabeZahyo(4) + KabeZahyo(5))
                    End If
                End If
            Else
                If CadData(i, 8) = Kaisu - 1 And CadData(i, 0) = 4 Then
                    ' Only kind 4 sets width 80 here. Kinds 6 and 41 draw with the brush alone, so
                    ' the pen width matters only for lines and outlines.
                    yp.Width = 80
                    For j = 1 To 4
                        KabeZahyo(j) = Int(Val(CadData(i, j)))
                    Next j
                    g.DrawLine(yp, KabeZahyo(1), KabeZahyo(2), KabeZahyo(3), KabeZahyo(4))
                    ' Each end gets a 160x160 square centered on the endpoint (offset 80).
                    g.FillRectangle(yb, KabeZahyo(1) - 80, KabeZahyo(2) - 80, 160, 160)
                    g.FillRectangle(yb, KabeZahyo(3) - 80, KabeZahyo(4) - 80, 160, 160)
                ElseIf CadData(i, 8) = Kaisu - 1 And CadData(i, 0) = 6 Then
                    For j = 1 To 2
                        KabeZahyo(j) = Int(Val(CadData(i, j)))
                    Next j
                    g.FillRectangle(yb, KabeZahyo(1) - 80, KabeZahyo(2) - 80, 160, 160)
                ElseIf CadData(i, 8) = Kaisu - 1 And CadData(i, 0) = 41 Then
                    For j = 1 To 4
                        KabeZahyo(j) = Int(Val(CadData(i, j)))
                    Next j
                    g.FillRectangle(yb, KabeZahyo(1) - 80, KabeZahyo(2) - 80, 160, 160)
                    g.FillRectangle(yb, KabeZahyo(3) - 80, KabeZahyo(4) - 80, 160, 160)

                ElseIf CadData(i, 0) = 8 Then
                    yp.Width = 1
                    For j = 1 To 2
                        KabeZahyo(j) = Int(Val(CadData(i, j)))
                    Next j
                    g.DrawEllipse(yp, KabeZahyo(1) - 250, KabeZahyo(2) - 250, 500, 500)
                ElseIf CadData(i, 8) = Kaisu - 1 And CadData(i, 0) = 9 Then
                    yp.Width = 1
                    For j = 1 To 2
                        KabeZahyo(j) = Int(Val(CadData(i, j)))
                    Next j
                    ' Draws a 560x560 outline centered on the point (offset 280).
                    g.DrawRectangle(yp, KabeZahyo(1) - 280, KabeZahyo(2) - 280, 560, 560)


                End If
            End If
        Next i

        ' This second pass handles only kind-4 walls on the current floor, coloring each one by
        ' the wall check.
        For i = 1 To LineCount
            If Check枠組壁工法.Checked = True Then
                yp.Width = 40
                If CadData(i, 8) = Kaisu And CadData(i, 0) = 4 Then

                    ' Slot 0 is reset before each check so an earlier row's result cannot carry
                    ' over. Slot 5 passes the floor to the check.
                    TyokkaZahyo(0) = 0
                    TyokkaZahyo(5) = Kaisu
                    HanteiFlg = True
                    '左右壁と上下壁の大小判定
                    If CadData(i, 2) = CadData(i, 4) And CadData(i, 1) < CadData(i, 3) Then '上下の壁の時
                        TyokkaZahyo(1) = CadData(i, 1)
                        TyokkaZahyo(2) = CadData(i, 2)
                        TyokkaZahyo(3) = CadData(i, 3)
                        TyokkaZahyo(4) = CadData(i, 4)
                    ElseIf CadData(i, 2) = CadData(i, 4) And CadData(i, 3) < CadData(i, 1) Then '上下の壁の時
                        TyokkaZahyo(1) = CadData(i, 3)
                        TyokkaZahyo(2) = CadData(i, 4)
                        TyokkaZahyo(3) = CadData(i, 1)
                        TyokkaZahyo(4) = CadData(i, 2)
                    ElseIf CadData(i, 1) = CadData(i, 3) And CadData(i, 2) < CadData(i, 4) Then '左右の壁の時
                        TyokkaZahyo(1) = CadData(i, 1)
                        TyokkaZahyo(2) = CadData(i, 2)
                        TyokkaZahyo(3) = CadData(i, 3)
                        TyokkaZahyo(4) = CadData(i, 4)
                    ElseIf CadData(i, 1) = CadData(i, 3) And CadData(i, 4) < CadData(i, 2) Then '左右の壁の時
                        TyokkaZahyo(1) = CadData(i, 3)
                        TyokkaZahyo(2) = CadData(i, 4)
                        TyokkaZahyo(3) = CadData(i, 1)
                        TyokkaZahyo(4) = CadData(i, 2)
                    Else
                        ' Diagonal and zero-length walls skip the check. Slot 0 then stays zero,
                        ' so they are drawn red.
                        HanteiFlg = False
                    End If
                    If HanteiFlg Then TyokkaKabeHantei()
                    ' The old pen is disposed before it is replaced. Its successor's color records
                    ' the check result.
                    yp.Dispose()
                    If TyokkaZahyo(0) = 0 Then
                        yp = New Drawing.Pen(Brushes.Red)
                    Else
                        yp = New Drawing.Pen(Brushes.Blue)
                    End If
                    ' This uses the same outline geometry as the gray pass, now in the result
                    ' color.
                    If CadData(i, 1) = CadData(i, 3) Then '左右に引いた場合
                        GetuRect.X = Int(Val(CadData(i, 1))) - (150 / 2)
                        GetuRect.Y = Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4))))
                        GetuRect.Width = 150
                        GetuRect.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                        g.DrawRectangle(yp, GetuRect)

                    ElseIf CadData(i, 2) = CadData(i, 4) Then '上下に引いた場合
                        GetuRect.X = Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3))))
                        GetuRect.Y = Int(Val(CadData(i, 2))) - (150 / 2)

                        GetuRect.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                        GetuRect.Height = 150
                        g.DrawRectangle(yp, GetuRect)
                    Else '斜めに工事の場合
                        kx = Val(CadData(i, 1)) - Val(CadData(i, 3))
                        ky = Val(CadData(i, 2)) - Val(CadData(i, 4))
                        a0 = (150 / 2) / Math.Sqrt(kx ^ 2 + ky ^ 2)
                        For j = 1 To 4
                            KabeZahyo(j) = Int(Val(CadData(i, j)))
                        Next j
                        KabeZahyo(5) = Int(kx * a0)
                        KabeZahyo(6) = Int(ky * a0)
                        '↑から↓－－で囲う壁を表現
                        g.DrawLine(yp, KabeZahyo(1) + KabeZahyo(6), KabeZahyo(2) - KabeZahyo(5), KabeZahyo(3) + KabeZahyo(6), KabeZahyo(4) - KabeZahyo(5))
                        g.DrawLine(yp, KabeZahyo(1) - KabeZahyo(6), KabeZahyo(2) + KabeZahyo(5), KabeZahyo(3) - KabeZahyo(6), KabeZahyo(4) + KabeZahyo(5))
                        g.DrawLine(yp, KabeZahyo(1) + KabeZahyo(6), KabeZahyo(2) - KabeZahyo(5), KabeZahyo(1) - KabeZahyo(6), KabeZahyo(2) + KabeZahyo(5))
                        g.DrawLine(yp, KabeZahyo(3) + KabeZahyo(6), KabeZahyo(4) - KabeZahyo(5), KabeZahyo(3) - KabeZahyo(6), KabeZahyo(4) + KabeZahyo(5))

                    End If

                End If
            Else
                If CadData(i, 8) = Kaisu And CadData(i, 0) = 4 Then
                    TyokkaZahyo(0) = 0
                    TyokkaZahyo(5) = Kaisu
                    HanteiFlg = True
                    '左右壁と上下壁の大小判定
                    If CadData(i, 2) = CadData(i, 4) And CadData(i, 1) < CadData(i, 3) Then '上下の壁の時
                        TyokkaZahyo(1) = CadData(i, 1)
                        TyokkaZahyo(2) = CadData(i, 2)
                        TyokkaZahyo(3) = CadData(i, 3)
                        TyokkaZahyo(4) = CadData(i, 4)
                    ElseIf CadData(i, 2) = CadData(i, 4) And CadData(i, 3) < CadData(i, 1) Then '上下の壁の時
                        TyokkaZahyo(1) = CadData(i, 3)
                        TyokkaZahyo(2) = CadData(i, 4)
                        TyokkaZahyo(3) = CadData(i, 1)
                        TyokkaZahyo(4) = CadData(i, 2)
                    ElseIf CadData(i, 1) = CadData(i, 3) And CadData(i, 2) < CadData(i, 4) Then '左右の壁の時
                        TyokkaZahyo(1) = CadData(i, 1)
                        TyokkaZahyo(2) = CadData(i, 2)
                        TyokkaZahyo(3) = CadData(i, 3)
                        TyokkaZahyo(4) = CadData(i, 4)
                    ElseIf CadData(i, 1) = CadData(i, 3) And CadData(i, 4) < CadData(i, 2) Then '左右の壁の時
                        TyokkaZahyo(1) = CadData(i, 3)
                        TyokkaZahyo(2) = CadData(i, 4)
                        TyokkaZahyo(3) = CadData(i, 1)
                        TyokkaZahyo(4) = CadData(i, 2)
                    Else
                        HanteiFlg = False
                    End If
                    If HanteiFlg Then TyokkaKabeHantei()
                    yp.Dispose()
                    If TyokkaZahyo(0) = 0 Then
                        yp = New Drawing.Pen(Brushes.Red)
                    Else
                        yp = New Drawing.Pen(Brushes.Blue)
                    End If
                    ' Width 100 makes current-floor walls thicker than the gray lower-floor lines
                    ' (80).
                    yp.Width = 100
                    For j = 1 To 4
                        KabeZahyo(j) = Int(Val(CadData(i, j)))
                    Next j
                    g.DrawLine(yp, KabeZahyo(1), KabeZahyo(2), KabeZahyo(3), KabeZahyo(4))
                End If
            End If
        Next i
        '直交○や柱□丸はここカラ
        If Check枠組壁工法.Checked = True Then Exit Sub '枠組壁なら文字なので
        ' This third pass marks points with squares colored by the column check at each point.
        For i = 1 To LineCount
            ' Kind 6 contributes only its first point here. Kinds 4 and 41 also get their second
            ' point in the next block.
            If CadData(i, 8) = Kaisu And (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) Then
                TyokkaZahyo(0) = 0
                TyokkaZahyo(5) = Kaisu
                TyokkaZahyo(1) = CadData(i, 1)
                TyokkaZahyo(2) = CadData(i, 2)
                ' A point check needs only one coordinate pair, so slots 3–4 are zeroed.
                TyokkaZahyo(3) = 0
                TyokkaZahyo(4) = 0
                TyokkaHasiraHantei()

                yb.Dispose()
                If TyokkaZahyo(0) = 0 Then
                    yb = New Drawing.SolidBrush(Color.Red)
                Else
                    yb = New Drawing.SolidBrush(Color.Blue)
                End If
                For j = 1 To 2
                    KabeZahyo(j) = Int(Val(CadData(i, j)))
                Next j
                ' Draws a 200x200 square centered on the point (offset 100), which is larger than
                ' the 160 gray squares.
                g.FillRectangle(yb, KabeZahyo(1) - 100, KabeZahyo(2) - 100, 100 * 2, 100 * 2)

            End If
            If CadData(i, 8) = Kaisu And ((CadData(i, 0) = 4) Or CadData(i, 0) = 41) Then
                TyokkaZahyo(0) = 0
                TyokkaZahyo(5) = Kaisu
                TyokkaZahyo(1) = CadData(i, 3)
                TyokkaZahyo(2) = CadData(i, 4)
                TyokkaZahyo(3) = 0
                TyokkaZahyo(4) = 0
                TyokkaHasiraHantei()

                yb.Dispose()
                If TyokkaZahyo(0) = 0 Then
                    yb = New Drawing.SolidBrush(Color.Red)
                Else
                    yb = New Drawing.SolidBrush(Color.Blue)
                End If
                For j = 1 To 2
                    ' j+2 reads columns 3 and 4, which hold the second endpoint.
                    KabeZahyo(j) = Int(Val(CadData(i, j + 2)))
                Next j
                g.FillRectangle(yb, KabeZahyo(1) - 100, KabeZahyo(2) - 100, 100 * 2, 100 * 2)

            End If

        Next i
        Finally
            ' Disposes the pen and brush that are current at this point, including replacements
            ' made inside the loops.
            yp.Dispose()
            yb.Dispose()
        End Try
    End Sub
End Class
