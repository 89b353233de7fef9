' Draws two tables into a new bitmap that becomes PictureBox1's image. The first table has a
' header, then one row per entry of HasiraDosasi: two coordinates, two ○/× flags and a joint code
' shown as T1, T2, T3 or "---". The second is a fixed legend explaining T1 to T3, drawn in the
' InsatuFont face. A single running Y advances 14 pixels per text line, while dY and XX remember
' top edges so vertical rules can be drawn once the bottom is known. The picture height is sized
' from HasiraDosasiCount before drawing, so that count must match the rows held in HasiraDosasi.
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    Private Sub TairyokuHyoIchiran3()
        ' Any runtime error, such as an out-of-range HasiraDosasi index, is skipped and drawing
        ' continues, so a failure shows only as missing text or lines.
        On Error Resume Next

        'タイトル
        Dim Cap As String = ""

        'フォント設定
        Dim font8 As New Font("ＭＳ ゴシック",
                                     9, FontStyle.Regular)
        Dim sf As New StringFormat()
        Dim size As SizeF

        ' Each data row takes 28 pixels: one 14-pixel step for its rule and one for its text. The
        ' fixed parts end at Y = 320 + 28 × count, so 3 rows give a height of 464 with the last
        ' line at 404.
        PictureBox1.Height = 380 + 14 * HasiraDosasiCount * 2
        PictureBox1.Width = 744
        ' LineWidth puts every table's right edge at x = 10 + 660 = 670.
        LineWidth = 660

        If PictureBox1.Width < 10 Then
            Exit Sub
        End If
        If PictureBox1.Height < 10 Then
            Exit Sub
        End If

        ' The Graphics object below draws straight onto this bitmap, so the image is complete once
        ' the method returns.
        Dim bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        PictureBox1.Image = bmp
        Dim g As Graphics = Graphics.FromImage(PictureBox1.Image)
        'テキストのレンダリングを行う（GDI+）
        g.TextRenderingHint =
            Drawing.Text.TextRenderingHint.AntiAliasGridFit

        '使用するフォントのオブジェクトを作成する
        font8.Dispose()
        font8 = New Font("ＭＳ ゴシック",
                                9, FontStyle.Regular)

        '連続検討表

        Dim Y As Object '縦（下）方向の長さ
        ' dY keeps the Y of a table's top border so its vertical rules can run from there to the
        ' final Y.
        Dim dY As Object '縦（後）方向の長さ

        Dim X As Single '描画位置
        Dim dX As Single '描画位置
        ' XX stores the Y of the rule under the legend title, so the x = 80 divider starts below
        ' the title row rather than at the table top.
        Dim XX As Object '描画位置

        Y = 40
        dY = Y

        ' Top border of the first table at Y = 40.
        g.DrawLine(Pens.Black, 10, Y, 10 + LineWidth, Y)

        Y = Y + 14
        Cap = "Ｙ座標"
        size = g.MeasureString(Cap, font8, 1000, sf)
        ' Centres the caption on x = 60, the middle of the 10–110 column; a 48-pixel-wide caption
        ' gives X = 60 − 24 = 36. dX centres the text vertically on the current Y.
        X = 60 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        Cap = "Ｘ座標"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 160 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        Cap = "１階の柱"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 260 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        Cap = "２階の柱"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 360 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        Cap = "胴差と通し柱の接合部"
        size = g.MeasureString(Cap, font8, 1000, sf)
        ' Texts in the joint column are left-aligned at 420, 10 pixels right of the 410 divider,
        ' instead of centred.
        X = 420
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        Y = Y + 14
        Cap = "１階・２階とも出隅端の場合   ： T1"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 420
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        Y = Y + 14
        Cap = "mm"
        size = g.MeasureString(Cap, font8, 1000, sf)

        ' The same "mm" caption is drawn under both coordinate headings.
        X = 60 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 160 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        Cap = "出隅柱：○"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 260 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        ' Cap still holds "出隅柱：○", so the same legend appears under the second-floor column too.
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 360 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        Cap = "２階が出隅端の場合　　　　   ： T2"
        size = g.MeasureString(Cap, font8, 1000, sf)

        X = 420
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        Y = Y + 14
        Cap = "その他：×"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 260 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 360 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        Cap = "胴差と通し柱の接合部に90×90"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 420
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        Y = Y + 14
        Cap = "の筋かいが接合する場合       ： T3"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 420
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        ' Rows are drawn from the last index down to 0, so the highest-indexed entry appears
        ' directly under the header. A count of zero draws no rows.
        For k As Integer = HasiraDosasiCount - 1 To 0 Step -1
            Y = Y + 14
            g.DrawLine(Pens.Black, 10, Y, 10 + LineWidth, Y)

            Y = Y + 14
            ' Val turns the stored text into a number; text that is not numeric becomes 0 and
            ' prints as "0.0". For example, 12345.67 formats as "12,345.7".
            Cap = Format(Val(HasiraDosasi(k, 0)), "###,##0.0")
            size = g.MeasureString(Cap, font8, 1000, sf)
            ' Numbers are right-aligned: subtracting the full measured width makes each one end at
            ' x = 90 (or 190 for the second column).
            X = 90 - Int(size.Width)
            dX = Y - Int(size.Height / 2)
            g.DrawString(Cap, font8, Brushes.Black, X, dX)

            Cap = Format(Val(HasiraDosasi(k, 1)), "###,##0.0")
            size = g.MeasureString(Cap, font8, 1000, sf)
            X = 190 - Int(size.Width)
            dX = Y - Int(size.Height / 2)
            g.DrawString(Cap, font8, Brushes.Black, X, dX)

            ' Only a value of exactly 1 gives ○; 0, blank or any other value gives ×.
            If Val(HasiraDosasi(k, 2)) = 1 Then
                Cap = "○"
            Else
                Cap = "×"
            End If
            size = g.MeasureString(Cap, font8, 1000, sf)
            X = 260 - Int(size.Width / 2)
            dX = Y - Int(size.Height / 2)
            g.DrawString(Cap, font8, Brushes.Black, X, dX)

            If Val(HasiraDosasi(k, 3)) = 1 Then
                Cap = "○"
            Else
                Cap = "×"
            End If
            size = g.MeasureString(Cap, font8, 1000, sf)
            X = 360 - Int(size.Width / 2)
            dX = Y - Int(size.Height / 2)
            g.DrawString(Cap, font8, Brushes.Black, X, dX)

            ' Codes 1 and 31 both map to T1 and codes 2 and 32 both map to T2, but only 33 maps to
            ' T3. Any other code prints "---", centred at 540 in the 410–670 column.
            If Val(HasiraDosasi(k, 4)) = 1 Or Val(HasiraDosasi(k, 4)) = 31 Then
                Cap = "T1"
            ElseIf Val(HasiraDosasi(k, 4)) = 2 Or Val(HasiraDosasi(k, 4)) = 32 Then
                Cap = "T2"
            ElseIf Val(HasiraDosasi(k, 4)) = 33 Then
                Cap = "T3"
            Else
                Cap = "---"
            End If
            size = g.MeasureString(Cap, font8, 1000, sf)
            X = 540 - Int(size.Width / 2)
            dX = Y - Int(size.Height / 2)
            g.DrawString(Cap, font8, Brushes.Black, X, dX)

        Next

        ' Bottom border after the last row, followed by vertical rules from the top border at Y =
        ' 40 down to this line.
        Y = Y + 14
        g.DrawLine(Pens.Black, 10, Y, 10 + LineWidth, Y)

        ' Column dividers sit at 10, 110, 210, 310 and 410, so the caption centres 60, 160, 260
        ' and 360 fall midway between them.
        g.DrawLine(Pens.Black, 10, dY, 10, Y)
        g.DrawLine(Pens.Black, 110, dY, 110, Y)
        g.DrawLine(Pens.Black, 210, dY, 210, Y)
        g.DrawLine(Pens.Black, 310, dY, 310, Y)
        g.DrawLine(Pens.Black, 410, dY, 410, Y)
        g.DrawLine(Pens.Black, 10 + LineWidth, dY, 10 + LineWidth, Y)

        Y = Y + 14
        ' The legend table starts 14 pixels below the first one, and dY is reset to its top
        ' border.
        dY = Y
        g.DrawLine(Pens.Black, 10, Y, 10 + LineWidth, Y)

        '通し柱と胴差の条件
        font8.Dispose()
        ' From here on, text uses the InsatuFont face instead of the fixed font used above.
        font8 = New Font(InsatuFont,
                                     9, FontStyle.Regular)

        Y = Y + 14
        Cap = "通し柱と胴差の条件"
        size = g.MeasureString(Cap, font8, 1000, sf)
        ' The title is centred at 192, about midway between 10 and 375; the joint heading at 522
        ' is about midway between 375 and 670.
        X = 192 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        Cap = "仕　　口"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 522 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)

        Y = Y + 14
        ' XX records the Y of the rule under the legend title.
        XX = Y
        g.DrawLine(Pens.Black, 10, Y, 10 + LineWidth, Y)
        Y = Y + 14
        Cap = "T1"
        size = g.MeasureString(Cap, font8, 1000, sf)
        ' Code labels are centred at 45, midway between the 10 and 80 dividers.
        X = 45 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        Cap = "通し柱の片側に胴差がとりつく場合"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 90
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        ' Right-column text starts at 385 and left-column text at 90, each 10 pixels past its
        ' divider.
        Cap = "胴差を柱にかたぎ大入れ短ほぞ差しの上、"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 385
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        Y = Y + 14
        Cap = "羽子板ボルト、かね折り金物又は同等以上の仕口"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 385
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        Y = Y + 14
        g.DrawLine(Pens.Black, 10, Y, 10 + LineWidth, Y)
        Y = Y + 14
        Cap = "T2"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 45 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        Cap = "通し柱の両側に胴差がとりつく場合"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 90
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        Cap = "胴差を柱にかたぎ大入れ短ほぞ差しの上、"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 385
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        Y = Y + 14
        Cap = "短ざく金物又は同等以上の仕口で胴差相互を緊結"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 385
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        Y = Y + 14
        g.DrawLine(Pens.Black, 10, Y, 10 + LineWidth, Y)
        Y = Y + 14
        Cap = "T3"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 45 - Int(size.Width / 2)
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        Cap = "通し柱と胴差の接合部の近くに断面寸法90×90mm"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 90
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        Cap = "胴差を柱に15kN用引き寄せ金物を"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 385
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        ' In a multi-line cell, the left and right descriptions share each Y step. Lines that
        ' exist on only one side leave the other side blank.
        Y = Y + 14
        Cap = "以上の木製筋かいがとりつく場合"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 90
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        Cap = "水平に用いて緊結"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 385
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        Y = Y + 14
        Cap = "（通し柱が建物の出隅にあるか、筋かい壁が"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 90
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        Cap = "又は同等以上の仕口"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 385
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        Y = Y + 14
        Cap = "外壁と直行して接する場合）"
        size = g.MeasureString(Cap, font8, 1000, sf)
        X = 90
        dX = Y - Int(size.Height / 2)
        g.DrawString(Cap, font8, Brushes.Black, X, dX)
        ' Y must end below the last text line before the closing rule is drawn, or the bottom
        ' border would cut through the text.
        Y = Y + 14

        g.DrawLine(Pens.Black, 10, Y, 10 + LineWidth, Y)

        g.DrawLine(Pens.Black, 10, dY, 10, Y)

        ' The x = 80 divider runs from XX down, leaving the title row undivided there, while 375
        ' and 670 run from the table top.
        g.DrawLine(Pens.Black, 80, XX, 80, Y)
        g.DrawLine(Pens.Black, 375, dY, 375, Y)
        g.DrawLine(Pens.Black, 670, dY, 670, Y)
        ' The font and Graphics are released here; the bitmap stays in use as PictureBox1's image.
        font8.Dispose()
        g.Dispose()
    End Sub
End Class
