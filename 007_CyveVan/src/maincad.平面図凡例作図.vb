' Draws a legend table for a plan drawing that pairs each line colour with what that line marks,
' onto a Graphics surface measured in millimetres. The single method picks one of two tables by
' INSATUNO, draws its grid of 6 mm rows split into two columns, then writes a colour name on the
' left and its meaning on the right, each centred in its row. Extra rows depend on MMKai and, in
' the second table, on Check布基礎概算 and Kaidate. Position comes from the shared PrOffsetX and PTop,
' and the typeface from InsatuFont.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The method switches g.PageUnit to millimetres and does not restore it, so anything the
    ''' caller draws afterwards on the same Graphics is also in millimetres.
    ''' </summary>
    Private Sub 平面図凡例作図(ByVal g As System.Drawing.Graphics)
        ' Xx and Yy are declared Object, so the arithmetic with them below is late-bound;
        ' assigning those results to the Integer Y rounds any fraction.
        Dim Xx, Yy As Object
        Dim itr(1), Strings(1) As Object

        Dim P As New Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BR As New Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim N As Single = 9
        Dim X, Y2 As Single
        Dim Font As New Drawing.Font(InsatuFont, N, System.Drawing.FontStyle.Regular)
        Dim MTBottom As New System.Drawing.StringFormat '文字の位置指定用
        Dim Size As System.Drawing.SizeF '印刷計算用
        Dim Str1 As String
        Dim PT() As System.Drawing.Point = {New System.Drawing.Point(-3000, -3000), New System.Drawing.Point(-1000, -3000), New System.Drawing.Point(-2500, -500)}
        Dim Var(4) As Single
        Dim i As Integer = 0
        Dim Y As Integer
        Dim R(3), R2(3) As Boolean ' フラグ
        Dim txt As String = ""
        Dim txt2 As String = ""

        'システムに印刷
        g.PageUnit = Drawing.GraphicsUnit.Millimeter
        N = 9
        Font.Dispose()
        ' With no unit given, the Font size N is in points, so the text is 9 pt whatever the page
        ' unit is.
        Font = New Drawing.Font(InsatuFont, N, System.Drawing.FontStyle.Regular)
        ' Pen width is read in page units at draw time, so with the millimetre page unit the grid
        ' lines are 0.2 mm thick.
        P.Width = 0.2

        ' For PrOffsetX up to 5 the table shifts left as the offset grows, e.g. 3 gives Xx = 57.
        ' Above 5 it stays at 55, the same value as at exactly 5, so there is no jump at the
        ' boundary.
        If PrOffsetX <= 5 Then
            Xx = 60 - PrOffsetX
        Else
            Xx = 55
        End If
        ' The table's top reference sits 195 mm below PTop; the first grid line is drawn a further
        ' 6 mm down.
        Yy = PTop + 195

        ' Only INSATUNO values 1 and 2 draw anything; any other value falls through to the Dispose
        ' calls with nothing drawn.
        If (INSATUNO = 1) Then
            i = 1
            ' Ten horizontal lines at Yy+6 through Yy+60 enclose nine 6 mm rows. Five rows are
            ' always filled and the other four only when MMKai > 1, so otherwise the last four
            ' rows stay blank.
            Do
                g.DrawLine(P, Xx, Yy + (i * 6), Xx + 90, Yy + (i * 6))
                i = i + 1
            Loop While i <= 10

            g.DrawLine(P, Xx, Yy + 6, Xx, Yy + 60)

            ' The divider at Xx+32 makes the left colour column 32 mm wide and the right meaning
            ' column 58 mm, for 90 mm overall.
            g.DrawLine(P, Xx + 32, Yy + 6, Xx + 32, Yy + 60)
            g.DrawLine(P, Xx + 90, Yy + 6, Xx + 90, Yy + 60)

            ' Y starts at Yy+3 and is stepped by 6 before each row, so the first row's centre is
            ' Yy+9, midway between the lines at Yy+6 and Yy+12.
            Y = Yy + 3
            Y = Y + 6
            Str1 = "青色太線"
            ' The 1000 mm layout width keeps these short labels on one line; only the measured
            ' Height is used, to centre the text vertically.
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            ' Left-column text starts 5 mm inside the border, and right-column text at Xx+37,
            ' which is 5 mm past the divider.
            X = Xx + 5
            ' DrawString takes the top edge, so half the text height is subtracted to centre it on
            ' Y.
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            Str1 = "床面積補正ライン"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 37
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            Y = Y + 6
            Str1 = "緑色太線"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 5
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            Str1 = "屋根面積補正ライン"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 37
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            Y = Y + 6
            Str1 = "紫色太線"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 5
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            Str1 = "バルコニー面積補正ライン"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 37
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            '＊＊＊＊＊　小屋裏物置　＊＊＊＊＊＊
            Y = Y + 6
            Str1 = "茶色太線"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 5
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            Str1 = "小屋裏物置補正ライン"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 37
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            Y = Y + 6
            Str1 = "青緑色細線"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 5
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            Str1 = "部屋線"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 37
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            ' These four rows fill rows 6 to 9 of the nine-row grid drawn above.
            If MMKai > 1 Then
                Y = Y + 6
                Str1 = "赤色細線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 5
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Str1 = "小屋裏物置線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 37
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Y = Y + 6
                Str1 = "緑細線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 5
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Str1 = "太陽光パネル線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 37
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Y = Y + 6
                Str1 = "紫色細線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 5
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Str1 = "バルコニー線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 37
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Y = Y + 6
                Str1 = "黒色細線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 5
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Str1 = "階下部屋線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 37
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)
            End If
        ElseIf (INSATUNO = 2) Then
            ' Eight horizontal lines at Yy+6 through Yy+48 give seven rows. There are three fixed
            ' rows, and up to four more from whichever of the two branches below applies.
            i = 1
            Do
                g.DrawLine(P, Xx, Yy + (i * 6), Xx + 90, Yy + (i * 6))
                i = i + 1
            Loop While i <= 8

            ' The vertical lines stop at Yy+48 to match the shorter grid.
            g.DrawLine(P, Xx, Yy + 6, Xx, Yy + 48)

            g.DrawLine(P, Xx + 32, Yy + 6, Xx + 32, Yy + 48)
            g.DrawLine(P, Xx + 90, Yy + 6, Xx + 90, Yy + 48)

            Y = Yy + 3
            Y = Y + 6
            Str1 = "青色太線"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 5
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            ' The second table keeps the first table's layout, but its blue and purple thick lines
            ' are labelled as outer and inner wall lines instead of area correction lines.
            Str1 = "外壁ライン"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 37
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            Y = Y + 6
            Str1 = "紫色太線"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 5
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            Str1 = "内壁ライン"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 37
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            Y = Y + 6
            Str1 = "青緑色細線"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 5
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            Str1 = "部屋線"
            Size = g.MeasureString(Str1, Font, 1000, MTBottom)
            X = Xx + 37
            Y2 = Y - (Size.Height / 2)
            g.DrawString(Str1, Font, Brushes.Black, X, Y2)

            ' The MMKai rows take priority; the foundation rows below are drawn only when MMKai is
            ' 1 or less and the checkbox is ticked.
            If MMKai > 1 Then
                Y = Y + 6
                Str1 = "赤色細線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 5
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Str1 = "小屋裏物置線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 37
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Y = Y + 6
                Str1 = "緑細線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 5
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Str1 = "太陽光パネル線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 37
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Y = Y + 6
                Str1 = "紫色細線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 5
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Str1 = "バルコニー線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 37
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Y = Y + 6
                Str1 = "黒色細線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 5
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Str1 = "階下部屋線"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 37
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)
            ElseIf Check布基礎概算.Checked = True Then
                ' Stepping 12 instead of 6 leaves row 4 blank. After three rows Y is Yy+21, so
                ' this row is centred at Yy+33, inside row 5 between Yy+30 and Yy+36.
                Y = Y + 12
                Str1 = "添付番号 0"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 5
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Str1 = "布基礎を設けない壁"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 37
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)


                ' Next row centre is Yy+39, in row 6.
                Y = Y + 6
                Str1 = "添付番号 1"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 5
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                Str1 = "平家建部分の布基礎を設ける壁"
                Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                X = Xx + 37
                Y2 = Y - (Size.Height / 2)
                g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                ' The third attachment row lands at Yy+45, the centre of row 7, the last row of
                ' the grid.
                If Kaidate > 0 Then
                    Y = Y + 6
                    Str1 = "添付番号 2"
                    Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                    X = Xx + 5
                    Y2 = Y - (Size.Height / 2)
                    g.DrawString(Str1, Font, Brushes.Black, X, Y2)

                    Str1 = "２階建部分の布基礎を設ける壁"
                    Size = g.MeasureString(Str1, Font, 1000, MTBottom)
                    X = Xx + 37
                    Y2 = Y - (Size.Height / 2)
                    g.DrawString(Str1, Font, Brushes.Black, X, Y2)
                End If
            End If
        End If

        ' Only the objects created in this method are disposed. Brushes.Black is a shared system
        ' brush and is left alone.
        Font.Dispose()
        BR.Dispose()
        P.Dispose()
    End Sub
End Class
