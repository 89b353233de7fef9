Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '部屋（四角形の床 2、寸法入力でないもの）の表示：塗り、枠、室名と面積
    '（回転した四角形は Kaiten4Paint2、三角形は SankakuPaint2 が表示する）
    Private Sub HeyaHyoji()
        ' Draws each type-2 row on floor Kaisu whose column 11 is 0 as a room polygon. YukaTen
        ' fills px and py with its corners, and the room is filled with a tint chosen by column 15
        ' when the menu item is checked. It is always outlined, then the name and area are centred
        ' on the corners' bounding box.
        Dim Re, n As Integer
        Dim px(20), py(20) As Double
        Dim fSizeMax As Integer
        Dim myPen As Pen
        Dim myBrush As SolidBrush
        Dim myPoints() As Point
        Dim SizeSt As SizeF
        Dim X, Y As Single
        Dim Moji As String
        Dim stringFormat As New StringFormat()

        If LineCount = 0 Or Kaku4Count = 0 Then Exit Sub

        '文字サイズ設定
        fSizeMax = 250
        If scaleFactor > 0.04 Then
            ' For example, scaleFactor 0.08 gives Fix(250 * 0.04 / 0.08) = 125; at 0.04 or less it
            ' stays 250.
            fSizeMax = Fix(fSizeMax * 0.04 / scaleFactor)
        End If
        Dim myFont As New Font("ＭＳ ゴシック", fSizeMax, FontStyle.Regular)
        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))   '色=青

        For Re = 1 To LineCount
            If CadData(Re, 0) <> 2 Or CadData(Re, 8) <> Kaisu Or Val(CadData(Re, 11)) <> 0 Then Continue For
            n = YukaTen(Re, px, py)
            ' Fewer than three corners cannot form a polygon.
            If n < 3 Then Continue For

            ReDim myPoints(n - 1)
            For i As Integer = 0 To n - 1
                myPoints(i) = New Point(Int(px(i)), Int(py(i)))
            Next i

            If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                If CadData(Re, 15) = 1 Then
                    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(215, 215, 255)))
                ElseIf CadData(Re, 15) = 2 Then
                    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(235, 235, 235)))
                Else
                    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                End If
                g.FillPolygon(myBrush, myPoints, System.Drawing.Drawing2D.FillMode.Winding) '塗
            End If
            g.DrawPolygon(myPen, myPoints) '枠

            Heyamei = CadData(Re, 5)
            SitumeiHyoji = CadData(Re, 14)
            If 部屋名表示ToolStripMenuItem.Checked = False Or SitumeiHyoji = 1 Or Heyamei = "0" Then Continue For

            '室名と面積（㎡）を図形の中央に。室名がなければ面積だけ（空の１行目は Mono では文字枠の高さを狂わせ、面積が図形から離れる）
            Moji = If(Heyamei = "", "", Heyamei & vbCrLf) & Format((px.Take(n).Max() - px.Take(n).Min()) * (py.Take(n).Max() - py.Take(n).Min()) / 1000000, "0.00") & "㎡"
            ' The area in the text above is the bounding box divided by 1,000,000, e.g. 3640 by
            ' 2730 gives 9.94㎡. This flip keeps the text upright and must stay paired with the one
            ' below.
            g.ScaleTransform(1, -1) 'Y軸反転
            myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
            SizeSt = g.MeasureString(Moji, myFont, 3000, stringFormat)
            ' Centres the text, e.g. x from 0 to 3640 and width 400 give 1620.
            X = (px.Take(n).Max() + px.Take(n).Min()) / 2 - Math.Round(SizeSt.Width / 2, 0)
            ' Y is negated to match the flipped axis.
            Y = -(py.Take(n).Max() + py.Take(n).Min()) / 2 - Math.Round(SizeSt.Height / 2, 0)
            g.DrawString(Moji, myFont, myBrush, X, Y) '文字色
            g.ScaleTransform(1, -1) 'Y軸をもとにもどす
        Next Re
    End Sub

End Class
