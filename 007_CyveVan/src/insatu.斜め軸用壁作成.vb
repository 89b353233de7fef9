' Draws the plan's walls and diagonal axis lines onto the supplied print Graphics. It reads rows 1
' to LineCount of the shared CadData table, where column 0 is the kind, columns 1–4 are the end
' coordinates and column 7 is a colour code, and then rows 1 to NanameSinCount of NanameSinData.
' Kind 4 rows are walls: under maincad's frame-wall option they become 150-wide outlines, and
' otherwise they are thick centre lines with black squares at both ends. Kinds 41 and 6 add only
' squares. Pen choices follow this form's colour-print box and the KabeIroChk, JUNKabeHyojiCHK and
' KabeHotomeChk flags. Diagonal axes come last, each labelled with its index.
Imports System.Drawing.Drawing2D

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All coordinates and sizes, such as the 75 half-width, the 160 squares and the pen widths,
    ''' are used in g's current units. The only transform this method applies is the paired y flip
    ''' around each axis label.
    ''' </summary>
    Private Sub 斜め軸用壁作成(ByVal g As System.Drawing.Graphics)
        Dim buf() As Single
        Dim p As System.Drawing.Pen
        Dim b As System.Drawing.SolidBrush
        Dim ft As System.Drawing.Font
        Dim r As System.Drawing.Rectangle
        Dim fsize As Single
        Dim sabun As Object
        Dim waritasu As Object
        Dim Bub As Object
        Dim n As Integer
        Dim i As Integer
        Dim sf As System.Drawing.StringFormat
        Dim size As System.Drawing.SizeF
        Dim x As Single, y As Single
        p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        b = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Slots 1–4 hold a row's end coordinates, truncated with Int (floor), and slots 5–6 hold
        ' the perpendicular offset for slanted walls; slot 0 is not used.
        ReDim buf(6)
        fsize = 9
        ft = New Font(Module1.InsatuFont, fsize, FontStyle.Regular)
        sf = New StringFormat
        fsize = 600
        If InsatuFont = "ＭＳ ゴシック" Then
            ft = New Font("ＭＳ Ｐゴシック", fsize, FontStyle.Regular)
        Else
            ft = New Font("ＭＳ Ｐ明朝", fsize, FontStyle.Regular)
        End If
        ' With no CadData rows, nothing is drawn, not even the diagonal axes.
        If LineCount <> 0 Then

            If maincad.Check枠組壁工法.Checked = True Then
                ' Frame-wall mode first paints a 20-wide white strip along each kind-4 centre
                ' line, so what is already on g does not show inside the outlines drawn in the
                ' next loop.
                For i = 1 To LineCount
                    If CadData(i, 0) = 4 Then
                        p = New System.Drawing.Pen(Brushes.White)
                        p.Width = 20
                        For n = 1 To 4
                            buf(n) = Int(Val(CadData(i, n)))
                        Next
                        g.DrawLine(p, buf(1), buf(2), buf(3), buf(4))
                    End If
                Next
            End If

            For i = 1 To LineCount
                If CadData(i, 0) = 4 Then
                    If maincad.Check枠組壁工法.Checked = True Then
                        If Me.Checkカラー印刷.Checked Then
                            ' Colour codes 10–20 each select a pen. Any other code keeps whatever
                            ' pen p already holds, which can be the previous row's pen or the
                            ' white pen left from the first pass.
                            If CadData(i, 7) = 10 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 153, 204)))
                            If CadData(i, 7) = 11 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(153, 102, 50)))
                            If CadData(i, 7) = 12 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 255, 255)))
                            If CadData(i, 7) = 13 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 102)))
                            If CadData(i, 7) = 14 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 255, 51)))
                            If CadData(i, 7) = 15 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(153, 0, 204)))
                            If CadData(i, 7) = 16 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(204, 0, 0)))
                            If CadData(i, 7) = 17 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 102, 50)))
                            If CadData(i, 7) = 18 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                            If CadData(i, 7) = 19 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            If CadData(i, 7) = 20 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(119, 119, 119)))
                        Else
                            p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
                        End If
                        p.Width = 40
                        ' Equal x ends mean a vertical wall, drawn as a rectangle 150 wide centred
                        ' on the line (x - 75), with its top edge at the smaller y.
                        If CadData(i, 1) = CadData(i, 3) Then
                            r.X = Int(Val(CadData(i, 1))) - 75
                            r.Y = Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4))))
                            r.Width = 150
                            r.Height = Int(Math.Abs(CDbl(Val(CadData(i, 2))) - CDbl(Val(CadData(i, 4)))))
                            g.DrawRectangle(p, r)
                        ElseIf CadData(i, 2) = CadData(i, 4) Then
                            r.X = Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3))))
                            r.Y = Int(Val(CadData(i, 2))) - 75
                            r.Width = Int(Math.Abs(CDbl(Val(CadData(i, 1))) - CDbl(Val(CadData(i, 3)))))
                            r.Height = 150
                            g.DrawRectangle(p, r)
                        Else
                            ' A slanted wall is outlined as four lines offset 75 to each side. For
                            ' example, (0,0)-(300,400) gives sabun -300, waritasu -400, length
                            ' 500, Bub 0.15, buf(5) -45 and buf(6) -60, so one side runs from
                            ' (-60,45) to (240,445).
                            sabun = Val(CadData(i, 1)) - Val(CadData(i, 3))
                            waritasu = Val(CadData(i, 2)) - Val(CadData(i, 4))
                            ' This branch is reached only when both x and y differ between the
                            ' ends, so the square root is never zero.
                            Bub = 75 / Math.Sqrt(sabun ^ 2 + waritasu ^ 2)
                            For n = 1 To 4
                                buf(n) = Int(Val(CadData(i, n)))
                            Next
                            buf(5) = sabun * Bub
                            buf(6) = waritasu * Bub
                            ' The first two lines are the long sides, and the last two close the
                            ' ends through each endpoint.
                            g.DrawLine(p, buf(1) + buf(6), buf(2) - buf(5), buf(3) + buf(6), buf(4) - buf(5))
                            g.DrawLine(p, buf(1) - buf(6), buf(2) + buf(5), buf(3) - buf(6), buf(4) + buf(5))
                            g.DrawLine(p, buf(1) + buf(6), buf(2) - buf(5), buf(1) - buf(6), buf(2) + buf(5))
                            g.DrawLine(p, buf(3) + buf(6), buf(4) - buf(5), buf(3) - buf(6), buf(4) + buf(5))
                        End If
                    Else
                        If Me.Checkカラー印刷.Checked Then
                            If CadData(i, 7) = 10 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 153, 204)))
                            If CadData(i, 7) = 11 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(153, 102, 50)))
                            If CadData(i, 7) = 12 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 255, 255)))
                            If CadData(i, 7) = 13 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 102)))
                            If CadData(i, 7) = 14 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 255, 51)))
                            If CadData(i, 7) = 15 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(153, 0, 204)))
                            If CadData(i, 7) = 16 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(204, 0, 0)))
                            If CadData(i, 7) = 17 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 102, 50)))
                            If CadData(i, 7) = 18 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                            If CadData(i, 7) = 19 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            If CadData(i, 7) = 20 Then p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(119, 119, 119)))
                        Else
                            ' In monochrome, KabeIroChk picks black walls; otherwise they are
                            ' drawn gray.
                            If KabeIroChk = True Then
                                p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
                            Else
                                p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(128, 128, 128)))
                            End If
                        End If
                        ' JUNKabeHyojiCHK takes precedence over KabeHotomeChk, giving 60;
                        ' otherwise the width is 80, or 120 when KabeHotomeChk is set.
                        If JUNKabeHyojiCHK = True Then
                            p.Width = 60
                        Else
                            If KabeHotomeChk = False Then p.Width = 80 Else p.Width = 120
                        End If
                        For n = 1 To 4
                            buf(n) = Int(Val(CadData(i, n)))
                        Next
                        g.DrawLine(p, buf(1), buf(2), buf(3), buf(4))
                        ' Each end gets a 160-square black block centred on the endpoint, always
                        ' black even in colour printing.
                        g.FillRectangle(Brushes.Black, buf(1) - 80.0!, buf(2) - 80.0!, 160, 160)
                        g.FillRectangle(Brushes.Black, buf(3) - 80.0!, buf(4) - 80.0!, 160, 160)
                    End If
                ElseIf CadData(i, 0) = 41 Then
                    If maincad.Check枠組壁工法.Checked = False Then
                        If Me.Checkカラー印刷.Checked Then
                            ' Orange is used only when colour printing and JUNKabeHyojiCHK are
                            ' both on; every other combination gives black squares.
                            b = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 102, 0)))
                            If JUNKabeHyojiCHK = False Then
                                b = New System.Drawing.SolidBrush(Color.Black)
                            End If
                        Else
                            b = New System.Drawing.SolidBrush(Color.Black)
                        End If
                        For n = 1 To 4
                            buf(n) = Int(Val(CadData(i, n)))
                        Next
                        g.FillRectangle(b, buf(1) - 80.0!, buf(2) - 80.0!, 160, 160)
                        g.FillRectangle(b, buf(3) - 80.0!, buf(4) - 80.0!, 160, 160)
                    End If
                ElseIf CadData(i, 0) = 6 Then
                    ' Kind 6 rows are skipped entirely in frame-wall mode.
                    If maincad.Check枠組壁工法.Checked = True Then
                        Continue For
                    ElseIf Me.Checkカラー印刷.Checked Then
                        b = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 153, 153)))
                    Else
                        b = New System.Drawing.SolidBrush(Color.Black)
                    End If
                    ' Only the first point is read, so a kind 6 row yields a single centred
                    ' square.
                    For n = 1 To 2
                        buf(n) = Int(Val(CadData(i, n)))
                    Next
                    g.FillRectangle(b, buf(1) - 80.0!, buf(2) - 80.0!, 160, 160)
                End If
            Next

            If NanameSinCount > 0 Then
                fsize = 1500
                If InsatuFont = "ＭＳ ゴシック" Then
                    ft = New Font("ＭＳ Ｐゴシック", fsize, FontStyle.Regular)
                Else
                    ft = New Font("ＭＳ Ｐ明朝", fsize, FontStyle.Regular)
                End If
                ' Axis lines share one gray pen of width 150, and their labels use a 1500-size
                ' font chosen like the earlier one.
                p = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(128, 128, 128)))
                p.Width = 150
                For i = 1 To NanameSinCount
                    For n = 1 To 4
                        buf(n) = Int(Val(NanameSinData(i, n)))
                    Next
                    g.DrawLine(p, buf(1), buf(2), buf(3), buf(4))
                    ' Flipping y before drawing the text keeps the label upright under a y-up
                    ' drawing space. The second flip cancels it, because -1 × -1 = 1.
                    g.ScaleTransform(1.0!, -1.0!)
                    b = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
                    '文字列を描画する座標
                    W = i
                    ' W takes the axis index, so the label is the number i, measured against a
                    ' 2000-wide layout box.
                    size = g.MeasureString(W, ft, 2000, sf)
                    x = Int((Val(NanameSinData(i, 1)) + Val(NanameSinData(i, 3))) / 2 - size.Width / 2)
                    ' Negating the centre compensates for the flip, so the text box spans midY ±
                    ' height/2. For example, with midpoint (1000,2000) and size 800×1200, x is 600
                    ' and y is -2600.
                    y = Int((Val(NanameSinData(i, 2)) + Val(NanameSinData(i, 4))) / 2 + size.Height / 2) * -1
                    g.DrawString(W, ft, b, x, y)
                    ' Restores the original orientation before the next axis, so each flip must
                    ' stay paired with this one.
                    g.ScaleTransform(1.0!, -1.0!)
                Next
            End If
        End If
    End Sub
End Class
