' Draws the current floor's floor-area and wall-length segments on the form's shared Graphics g,
' labels each wall segment with its length, and switches the form between the strip-foundation and
' slab-foundation estimate controls. Segment rows come from MensekiData and KabetyoData, each with
' a row count. Columns read here are: 0 floor number compared with Kaisu, 1 and 2 start X/Y, 4 and
' 5 end X/Y, 6 the label value, 7 a kind code, and 9 a flag where 5 selects magenta. The drawing
' routines use whatever transform g already carries and restore any transform they change.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports VB = Microsoft.VisualBasic

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '床面積線色表示
    Private Sub 床面積ライン表示()
        ' The blue pen is only a starting value. Each drawn row disposes the current pen before
        ' creating its own, so only one pen is alive at a time.
        Dim P1 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(VB.RGB(0, 0, 255)))
        ' Only indices 1 to 4 are used. Column 3 of a row is never read.
        Dim x(4) As Integer
        '床面積線描画
        Dim i As Integer
        ' The early exit has to dispose the starting pen as well.
        If MensekiCount = 0 Then P1.Dispose() : Exit Sub
        ' Passes run in this order so that later lines paint over earlier ones where segments
        ' overlap: kinds 2 and 3 first, then kind 4, then kind 1, and finally any row flagged 5 in
        ' column 9.
        For i = 0 To MensekiCount - 1
            ' Val compares the values numerically. A non-numeric floor column reads as 0, so that
            ' row matches only when Kaisu is 0.
            If Val(MensekiData(i, 0)) = Kaisu Then
                If Val(MensekiData(i, 7)) = 2 Then '外壁
                    P1.Dispose() : P1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(VB.RGB(153, 51, 204)))
                    ' The width is in the same units as the coordinates, so the transform on g
                    ' scales it along with the drawing.
                    P1.Width = 120.0!
                    ' Int floors the parsed value. For example, "1820.7" gives 1820 and "-0.5"
                    ' gives -1.
                    x(1) = Int(Val(MensekiData(i, 1)))
                    x(2) = Int(Val(MensekiData(i, 2)))
                    x(3) = Int(Val(MensekiData(i, 4)))
                    x(4) = Int(Val(MensekiData(i, 5)))
                    g.DrawLine(P1, x(1), x(2), x(3), x(4))
                ElseIf Val(MensekiData(i, 7)) = 3 Then '二階
                    P1.Dispose() : P1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(VB.RGB(204, 153, 102)))
                    P1.Width = 120.0!
                    x(1) = Int(Val(MensekiData(i, 1)))
                    x(2) = Int(Val(MensekiData(i, 2)))
                    x(3) = Int(Val(MensekiData(i, 4)))
                    x(4) = Int(Val(MensekiData(i, 5)))
                    g.DrawLine(P1, x(1), x(2), x(3), x(4))

                End If
            End If
        Next  '床面積

        ' Second pass: kind 4 in green, drawn over the kind 2 and 3 lines.
        For i = 0 To MensekiCount - 1
            If Val(MensekiData(i, 0)) = Kaisu Then
                If Val(MensekiData(i, 7)) = 4 Then 'バルコニー
                    P1.Dispose() : P1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(VB.RGB(0, 128, 0)))
                    P1.Width = 120.0!
                    x(1) = Int(Val(MensekiData(i, 1)))
                    x(2) = Int(Val(MensekiData(i, 2)))
                    x(3) = Int(Val(MensekiData(i, 4)))
                    x(4) = Int(Val(MensekiData(i, 5)))
                    g.DrawLine(P1, x(1), x(2), x(3), x(4))
                End If
            End If
        Next  '床面積
        ' Third pass: kind 1 in blue, drawn over everything from the first two passes.
        For i = 0 To MensekiCount - 1
            If Val(MensekiData(i, 0)) = Kaisu Then
                If Val(MensekiData(i, 7)) = 1 Then
                    P1.Dispose() : P1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(VB.RGB(0, 0, 255)))
                    P1.Width = 120.0!
                    x(1) = Int(Val(MensekiData(i, 1)))
                    x(2) = Int(Val(MensekiData(i, 2)))
                    x(3) = Int(Val(MensekiData(i, 4)))
                    x(4) = Int(Val(MensekiData(i, 5)))
                    g.DrawLine(P1, x(1), x(2), x(3), x(4))
                End If
            End If
        Next  '床面積

        ' This pass tests column 9 instead of 7, so a row of any kind flagged 5 is redrawn in
        ' magenta over its earlier colour. For example, a kind 1 row with flag 5 is drawn blue and
        ' then magenta.
        For i = 0 To MensekiCount - 1
            If Val(MensekiData(i, 0)) = Kaisu Then
                If Val(MensekiData(i, 9)) = 5 Then 'バルコニー
                    P1.Dispose() : P1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(VB.RGB(255, 0, 255)))
                    P1.Width = 120.0!
                    x(1) = Int(Val(MensekiData(i, 1)))
                    x(2) = Int(Val(MensekiData(i, 2)))
                    x(3) = Int(Val(MensekiData(i, 4)))
                    x(4) = Int(Val(MensekiData(i, 5)))
                    g.DrawLine(P1, x(1), x(2), x(3), x(4))
                End If
            End If
        Next  '床面積

        ' Disposes whichever pen the last drawn row created, or the starting pen if no row
        ' matched.
        P1.Dispose()
    End Sub

    '追加壁面積線色表示
    Private Sub 壁長ライン表示()
        ' Uses the same one-live-pen scheme as the floor-area routine.
        Dim P1 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(VB.RGB(0, 0, 255)))
        Dim x(4) As Integer
        '追加長線描画
        Dim i As Integer
        If KabetyoCount = 0 Then P1.Dispose() : Exit Sub
        ' Kind 2 rows are drawn first. The flag in column 9 picks the colour within the same pass:
        ' 5 gives magenta, anything else gives purple.
        For i = 0 To KabetyoCount - 1
            If Val(KabetyoData(i, 0)) = Kaisu Then
                If Val(KabetyoData(i, 7)) = 2 Then '外壁
                    If Val(KabetyoData(i, 9)) = 5 Then 'バルコニー
                        P1.Dispose() : P1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(VB.RGB(255, 0, 255)))
                    Else
                        P1.Dispose() : P1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(VB.RGB(153, 51, 204)))
                    End If
                    P1.Width = 120.0!
                    x(1) = Int(Val(KabetyoData(i, 1)))
                    x(2) = Int(Val(KabetyoData(i, 2)))
                    x(3) = Int(Val(KabetyoData(i, 4)))
                    x(4) = Int(Val(KabetyoData(i, 5)))
                    g.DrawLine(P1, x(1), x(2), x(3), x(4))
                End If
            End If
        Next
        ' Kind 1 rows are drawn second, over the kind 2 lines. A magenta kind 2 row is therefore
        ' covered wherever a kind 1 line overlaps it.
        For i = 0 To KabetyoCount - 1
            If Val(KabetyoData(i, 0)) = Kaisu Then
                If Val(KabetyoData(i, 7)) = 1 Then '内壁
                    If Val(KabetyoData(i, 9)) = 5 Then 'バルコニー
                        P1.Dispose() : P1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(VB.RGB(255, 0, 255)))
                    Else
                        P1.Dispose() : P1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(VB.RGB(0, 0, 255)))
                    End If
                    P1.Width = 120.0!
                    x(1) = Int(Val(KabetyoData(i, 1)))
                    x(2) = Int(Val(KabetyoData(i, 2)))
                    x(3) = Int(Val(KabetyoData(i, 4)))
                    x(4) = Int(Val(KabetyoData(i, 5)))
                    g.DrawLine(P1, x(1), x(2), x(3), x(4))
                End If
            End If
        Next

        P1.Dispose()
    End Sub
    Private Sub 壁布基礎表示()
        ' p3 holds the label's rotation in degrees for sloped walls.
        Dim p3 As Double
        p3 = 0
        Dim x(4) As Integer
        '長さの表示
        Dim dFontSize As Integer = 300
        ' Above 0.04 the font shrinks in inverse proportion to scaleFactor. For example, 0.08
        ' gives Fix(300*0.04/0.08) = 150. At 0.04 or below it stays at 300.
        If scaleFactor > 0.04 Then
            dFontSize = Fix(dFontSize * 0.04 / scaleFactor)
        End If
        Dim dFont As New Font("ＭＳ Ｐゴシック", dFontSize, FontStyle.Regular)
        Dim brs As New SolidBrush(System.Drawing.ColorTranslator.FromOle(VB.RGB(255, 0, 0)))
        Dim sf As New StringFormat()
        Dim textSize As SizeF
        Dim s As String = ""
        Dim px As Single, py As Single
        Dim p1 As Double
        Dim i As Integer
        p1 = 0 : p3 = 0
        '文字の表示
        g.ScaleTransform(1, -1) 'y軸方向反転

        ' Because of the Y flip just above, every Y read from a row is negated when used as a
        ' position, until the flip is undone after the loop.
        For i = 0 To KabetyoCount - 1
            ' These columns are compared directly, without Val. With Option Strict Off the
            ' comparison follows the stored values' types.
            If KabetyoData(i, 0) = Kaisu Then '該当階の時
                If KabetyoData(i, 2) = KabetyoData(i, 5) Then '水平な壁面の時
                    ' Val turns the column into a number, which then becomes text. For example,
                    ' "910.0" shows as "910".
                    s = Val(KabetyoData(i, 6))
                    textSize = g.MeasureString(s, dFont, 1000, sf)
                    '文字の位置を計算
                    px = (Val(KabetyoData(i, 1)) + Val(KabetyoData(i, 4))) / 2 - textSize.Width / 2
                    ' The text box ends 50 units short of the wall's flipped Y, leaving a 50-unit
                    ' gap between the label and the line.
                    py = -Val(KabetyoData(i, 2)) - 50 - textSize.Height
                    '文字列を描画する
                    g.DrawString(s, dFont, brs, px, py)
                ElseIf KabetyoData(i, 1) = KabetyoData(i, 4) Then '垂直な壁面の時
                    s = Val(KabetyoData(i, 6))
                    textSize = g.MeasureString(s, dFont, 1000, sf)
                    '文字の位置を計算
                    px = Val(KabetyoData(i, 1))
                    py = -(Val(KabetyoData(i, 2)) + Val(KabetyoData(i, 5))) / 2
                    '文字列を描画する
                    g.TranslateTransform(px, py) '回転する中心をp地点にする
                    ' The label is rotated -90 degrees about the wall's midpoint so it runs along
                    ' the wall. It is centred and offset by its height plus 50, as in the
                    ' horizontal case.
                    g.RotateTransform(-90)
                    g.DrawString(s, dFont, brs, -textSize.Width / 2, -textSize.Height - 50)
                    ' The rotation and then the translation are undone in reverse order, so the
                    ' next row starts from the flipped-only transform.
                    g.RotateTransform(90) '回転をもとに戻す
                    g.TranslateTransform(-px, -py) '原点をもとに戻す
                Else '傾いている壁面の時
                    ' p1 is the slope dy/dx in the wall's own coordinates, which Atan then turns
                    ' into an angle in radians.
                    p1 = (Val(KabetyoData(i, 5)) - Val(KabetyoData(i, 2))) / (Val(KabetyoData(i, 4)) - Val(KabetyoData(i, 1)))
                    p1 = Math.Atan(p1)
                    ' This converts radians to degrees, truncated to one decimal place. Slope 1
                    ' gives π/4, then Fix(450)/10 = 45.0. Slope -2 gives about -63.43°, which
                    ' becomes -63.4.
                    p3 = Fix(p1 * 1800 / Math.PI) / 10
                    ' Angles strictly between -90 and -45 get 180 added, so -63.4 becomes 116.6.
                    ' Angles of -45 and above are unchanged.
                    If p3 < -45 And p3 > -90 Then
                        p3 = 180 + p3
                    End If
                    s = Val(KabetyoData(i, 6))
                    textSize = g.MeasureString(s, dFont, 1000, sf)

                    '文字の表示位置を計算
                    'なるべく中央で、なおかつ読みやすいように
                    '少し文字の中心より上にしておく
                    px = (Val(KabetyoData(i, 1)) + Val(KabetyoData(i, 4))) / 2
                    py = -(Val(KabetyoData(i, 2)) + Val(KabetyoData(i, 5))) / 2
                    '文字列を描画する
                    g.TranslateTransform(px, py) '回転する中心をp地点にする
                    ' The rotation is negated because Y is flipped here, so that the text follows
                    ' the wall's drawn direction.
                    g.RotateTransform(-p3)
                    g.DrawString(s, dFont, brs, -textSize.Width / 2, -textSize.Height - 50)
                    g.RotateTransform(p3) '回転をもとに戻す
                    g.TranslateTransform(-px, -py) '原点をもとに戻す
                End If 'b2=b3の時
            End If 'kaisu
        Next i '壁

        ' Undoes the flip so the caller gets g back with its original transform.
        g.ScaleTransform(1, -1)  'y軸方向反転を元に戻す
        dFont.Dispose() : brs.Dispose() : sf.Dispose()

    End Sub


    Private Sub Check布基礎概算_CheckedChanged_1(sender As Object, e As EventArgs) Handles Check布基礎概算.CheckedChanged

        ' Every toggle clears all bearing-capacity result boxes, so figures from the other
        ' foundation method never remain on screen.
        Text地耐力重量0.Text = "" : Text地耐力重量1.Text = "" : Text地耐力重量2.Text = "" : Text地耐力重量3.Text = "" : Text地耐力床面1.Text = "" : Text地耐力床面2.Text = "" : Text地耐力床面3.Text = "" : Text地耐力平家.Text = "" : Text地耐力その他.Text = "" : Text地耐力重量計.Text = ""
        Text布地耐力平家均.Text = "" : Text布地耐力平家重.Text = "" : Text布地耐力平家長.Text = "" : Text布必要地耐力平家.Text = "" : Text布地耐力その他均.Text = "" : Text布地耐力その他重.Text = "" : Text布地耐力その他長.Text = "" : Text布必要地耐力その他.Text = ""

        ' When checked, the strip-foundation inputs are enabled and the slab groups are disabled.
        ' The unchecked branch reverses this.
        If Check布基礎概算.Checked = True Then
            Check布基礎概算.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Groupベタ基礎概算.Enabled = False
            Label283.Enabled = True : Label284.Enabled = True : Label285.Enabled = True : Label286.Enabled = True : Label287.Enabled = True : Label288.Enabled = True : Text布地耐力平家均.Enabled = True : Text布地耐力平家重.Enabled = True : Text布地耐力平家長.Enabled = True : Text布必要地耐力平家.Enabled = True
            ' The "other" fields are enabled only when Kaidate or WKaidate is positive. The
            ' unchecked branch disables them all unconditionally.
            If Kaidate > 0 Or WKaidate > 0 Then Text布地耐力その他均.Enabled = True : Text布地耐力その他重.Enabled = True : Text布地耐力その他長.Enabled = True : Text布必要地耐力その他.Enabled = True
            Button布地耐力算定.Enabled = True
            Groupベタ基礎.Enabled = False
            Group布基礎重量.Enabled = True
            ' When WorkSentakuSyile is 13, the two radio buttons are enabled only if Kaisu is 1.
            ' For any other WorkSentakuSyile their state is left untouched.
            If WorkSentakuSyile = 13 Then
                If Kaisu = 1 Then
                    RadioButton選択.Enabled = True
                    RadioButton選択2.Enabled = True
                Else
                    RadioButton選択.Enabled = False
                    RadioButton選択2.Enabled = False
                End If
            End If
            ' Because of the Or tests, the first match wins. For example, Kaidate 1 with WKaidate
            ' 0 takes this branch. If neither value is 0, 1 or 2, the tooltips keep their previous
            ' text.
            If Kaidate = 0 Or WKaidate = 0 Then
                ToolTip1.SetToolTip(Text布地耐力平家均, "１階重量／１階床面積")
                ' In this case the "other" tooltips are blanked, matching the fields, which stay
                ' disabled when both values are 0.
                ToolTip1.SetToolTip(Text布地耐力その他均, "")
                ToolTip1.SetToolTip(Text布地耐力平家重, "１階重量＋平家部基礎重量")
                ToolTip1.SetToolTip(Text布地耐力その他重, "")
                ToolTip1.SetToolTip(Text布地耐力平家長, "平家部基礎長")
                ToolTip1.SetToolTip(Text布地耐力その他長, "")
                ToolTip1.SetToolTip(Text布必要地耐力平家, "重量／平家部基礎長")
                ToolTip1.SetToolTip(Text布必要地耐力その他, "")
                ToolTip1.SetToolTip(Text地耐力重量1, "Ｒ階屋根重量＋１階外壁重量＋１階内壁重量")
            ElseIf Kaidate = 1 Or WKaidate = 1 Then
                ToolTip1.SetToolTip(Text布地耐力平家均, "１階重量／１階床面積")
                ToolTip1.SetToolTip(Text布地耐力その他均, "平家部平均重量＋２階重量／２階床面積")
                ToolTip1.SetToolTip(Text布地耐力平家重, "１階重量＋平家部基礎重量")
                ToolTip1.SetToolTip(Text布地耐力その他重, "平家部平均重量×（１階床面積－２階床面積）" & vbCrLf & "＋２階重量＋２階建部基礎重量")
                ToolTip1.SetToolTip(Text布地耐力平家長, "平家部基礎長")
                ToolTip1.SetToolTip(Text布地耐力その他長, "２階建部基礎長")
                ToolTip1.SetToolTip(Text布必要地耐力平家, "重量／平家部基礎長")
                ToolTip1.SetToolTip(Text布必要地耐力その他, "重量／２階建部基礎長")
                ToolTip1.SetToolTip(Text地耐力重量1, "Ｒ階屋根重量＋１階屋根重量＋２階バルコニ－重量" & vbCrLf & "＋１階外壁重量＋１階内壁重量")
            ElseIf Kaidate = 2 Or WKaidate = 2 Then
                ToolTip1.SetToolTip(Text布地耐力平家均, "１階重量／１階床面積")
                ToolTip1.SetToolTip(Text布地耐力その他均, "平家部平均重量＋２階重量＋３階重量／２階床面積")
                ToolTip1.SetToolTip(Text布地耐力平家重, "１階重量＋平家部基礎重量")
                ToolTip1.SetToolTip(Text布地耐力その他重, "平家部平均重量×（１階床面積－２階床面積）" & vbCrLf & "＋２階重量＋３階重量＋２階建部基礎重量")
                ToolTip1.SetToolTip(Text布地耐力平家長, "平家部基礎長")
                ToolTip1.SetToolTip(Text布地耐力その他長, "２階建部基礎長")
                ToolTip1.SetToolTip(Text布必要地耐力平家, "重量／平家部基礎長")
                ToolTip1.SetToolTip(Text布必要地耐力その他, "重量／２階建部基礎長")
                ToolTip1.SetToolTip(Text地耐力重量1, "Ｒ階屋根重量＋１階屋根重量＋２階バルコニ－重量" & vbCrLf & "＋１階外壁重量＋１階内壁重量")
            End If
        Else
            ' Restores the default control colour set aside by the checked branch.
            Check布基礎概算.BackColor = Color.FromKnownColor(KnownColor.Control)
            Groupベタ基礎概算.Enabled = True
            Label283.Enabled = False : Label284.Enabled = False : Label285.Enabled = False : Label286.Enabled = False : Label287.Enabled = False : Label288.Enabled = False : Text布地耐力平家均.Enabled = False : Text布地耐力平家重.Enabled = False : Text布地耐力平家長.Enabled = False : Text布必要地耐力平家.Enabled = False
            Text布地耐力その他均.Enabled = False : Text布地耐力その他重.Enabled = False : Text布地耐力その他長.Enabled = False : Text布必要地耐力その他.Enabled = False
            Button布地耐力算定.Enabled = False
            Groupベタ基礎.Enabled = True
            Group布基礎重量.Enabled = False
            If WorkSentakuSyile = 13 Then
                RadioButton選択.Enabled = False
                RadioButton選択2.Enabled = False
            End If
            ' When unchecked, the tooltip formula for Text地耐力重量1 adds the first-floor floor weight
            ' as an extra term, for each storey case.
            If Kaidate = 0 Or WKaidate = 0 Then
                ToolTip1.SetToolTip(Text地耐力重量1, "Ｒ階屋根重量＋１階外壁重量＋１階内壁重量＋１階床重量")
            ElseIf Kaidate = 1 Or WKaidate = 1 Then
                ToolTip1.SetToolTip(Text地耐力重量1, "Ｒ階屋根重量＋１階屋根重量＋２階バルコニ－重量" & vbCrLf & "＋１階外壁重量＋１階内壁重量＋１階床重量")
            ElseIf Kaidate = 2 Or WKaidate = 2 Then
                ToolTip1.SetToolTip(Text地耐力重量1, "Ｒ階屋根重量＋１階屋根重量＋２階バルコニ－重量" & vbCrLf & "＋１階外壁重量＋１階内壁重量＋１階床重量")
            End If
        End If

    End Sub
End Class
