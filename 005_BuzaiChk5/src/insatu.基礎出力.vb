' Draws one printed page of foundation tables onto the Graphics it is given, with every position
' in millimetres measured from the margins PLeft and PTop. It draws a small page header, then a
' repeated trial watermark when YukoKigenChk2 is False, then a section heading. It then draws
' either the strip-foundation tables or the mat-slab tables, depending on whether KisoGata equals
' "布基礎", and always finishes with the corner reinforcement table. All cell text comes from values
' held outside this method (strings such as Chiiki, Neire and KisoHeight, and the SurabuHyo and
' HaikinHyo arrays), so they must be filled before drawing. The running cursor InjiTop moves down
' in 3.5 mm and 7 mm steps, and InjiWW1 to InjiWW5 remember row-boundary heights so that each
' table's vertical rules can be drawn after its rows.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws in a fixed order: header, watermark, heading, one of the two foundation branches, then
    ''' the corner table. Each table is built the same way. A horizontal rule marks the top. Then
    ''' text rows are centred on InjiTop. Finally the side and inner rules are drawn back up to the
    ''' boundary heights saved in InjiWW1 to InjiWW5. InjiTop, the InjiWW values, PLeft, PTop and W
    ''' are not declared here, so their final values remain after the call.
    ''' </summary>
    Private Sub 基礎出力(ByVal g As Drawing.Graphics)

        ' Black pen for every rule in the tables; its width is set to 0.1 page units further down.
        Dim P2 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0))) ''インク
        Dim ft As System.Drawing.Font ''表示フォント
        Dim Bsize As Single ''文字ポイント数
        ' A default StringFormat, passed to every MeasureString call so that measured sizes match
        ' what DrawString lays out.
        Dim str As System.Drawing.StringFormat
        Dim W_widths() As Single ''単語の幅
        Dim Hanno1 As String ''判定結果
        Dim strSize As SizeF ''判定結果の幅
        Dim i As Integer

        Dim X, Y As Single

        Bsize = 20 ''文字サイズ

        ft = New System.Drawing.Font(InsatuFont, Bsize, System.Drawing.FontStyle.Regular)
        str = New System.Drawing.StringFormat()

        ReDim W_widths(4)

        ' From here on, every coordinate, size from MeasureString and pen width is in millimetres,
        ' while font sizes stay in points. So Bsize = 9 means 9 pt text, but PLeft + 180 means 180
        ' mm to the right of the left margin.
        g.PageUnit = Drawing.GraphicsUnit.Millimeter
        ''イニシャル設定

        InjiTop = 0
        ' Starts every table cursor from zero, so nothing carries over from an earlier call before
        ' the first table sets them.
        InjiWW1 = 0
        InjiWW2 = 0
        InjiWW3 = 0
        InjiWW4 = 0
        InjiWW5 = 0

        ' Shrinks the left margin by the printer's horizontal offset so the printed position stays
        ' steady. With PrOffsetX = 3, PLeft = 17; at 5 or less the sum PLeft + PrOffsetX stays 20;
        ' above 5 the margin is fixed at 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' Same rule for the top margin. PrOffsetY = 2 gives PTop = 13; any offset above 5 gives
        ' PTop = 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If


        ' Page header in 8 pt, drawn 10 mm and 7 mm above PTop, so it sits in the margin above the
        ' heading.
        W = DATEprint
        Bsize = 8
        ' Each font change disposes the old Font before replacing it, so only one font handle is
        ' held at a time.
        ft.Dispose()
        ft = New System.Drawing.Font(InsatuFont, Bsize, Drawing.FontStyle.Regular)
        g.DrawString(W, ft, Brushes.Black, PLeft, PTop - 10)

        W = Komoku(0)
        g.DrawString(W, ft, Brushes.Black, PLeft, PTop - 7)

        Bsize = 10.5
        ft.Dispose()
        ft = New System.Drawing.Font(InsatuFont, Bsize, Drawing.FontStyle.Regular)
        W = "- 3"
        strSize = g.MeasureString(W, ft, 1000, str)
        ' Right-aligns "- 3" so that its right edge lands 175 mm right of PLeft: the measured
        ' width is subtracted from that edge.
        g.DrawString(W, ft, Brushes.Black, PLeft + 175 - strSize.Width, PTop - 10)

        ' Trial-mode watermark: "体験版" in 72 pt silver, drawn five times down the page at PTop +
        ' 40, 90, 140, 190 and 240 mm. It is drawn before any table, so the table text and lines
        ' are painted on top of it.
        If YukoKigenChk2 = False Then
            Bsize = 72
            ft.Dispose()
            ft = New System.Drawing.Font("ＭＳ ゴシック", Bsize, Drawing.FontStyle.Bold)
            W = "体験版"
            strSize = g.MeasureString(W, ft, 5000, str)
            ' X centres the text on 105 mm, half of a 210 mm width. Y subtracts half the text
            ' height so the given height is the text's middle rather than its top.
            X = 105 - strSize.Width / 2
            Y = PTop + 40 - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Silver, X, Y)
            X = 105 - strSize.Width / 2
            Y = PTop + 90 - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Silver, X, Y)
            X = 105 - strSize.Width / 2
            Y = PTop + 140 - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Silver, X, Y)
            X = 105 - strSize.Width / 2
            Y = PTop + 190 - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Silver, X, Y)
            X = 105 - strSize.Width / 2
            Y = PTop + 240 - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Silver, X, Y)
        End If

        Bsize = 12
        ft.Dispose()
        ft = New System.Drawing.Font(InsatuFont, Bsize, Drawing.FontStyle.Regular)

        ''見出し

        W = "§１　基　礎"
        strSize = g.MeasureString(W, ft, 5000, str)
        ' Centres the heading within the 180 mm table width. Text 30 mm wide starts at PLeft + 75.
        X = PLeft + (180 - strSize.Width) / 2
        Y = PTop + 5
        g.DrawString(W, ft, Brushes.Black, X, Y)


        ' A 0.1 mm line, because PageUnit is millimetres and pen width follows page units. The 9
        ' pt font set next is used for all table text that follows.
        P2.Width = 0.1
        Bsize = 9
        ft.Dispose()
        ft = New System.Drawing.Font(InsatuFont, Bsize, Drawing.FontStyle.Regular)

        ' Any KisoGata value other than "布基礎" takes the mat-slab branch. Both branches leave
        ' InjiTop at the bottom of their last note, which the corner table then starts from.
        If KisoGata = "布基礎" Then
            ''　布基礎表

            InjiTop = PTop + 15
            ' Boundary heights for this table. InjiWW1 is the top rule, InjiWW2 (+7 mm) is the
            ' bottom of the one-row title band, and InjiWW3 (+14 mm) is the line between the two
            ' header text rows.
            InjiWW1 = InjiTop
            InjiWW2 = InjiTop + 7
            InjiWW3 = InjiTop + 14

            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' Each 7 mm row is drawn by moving 3.5 mm to the row's middle, centring the text
            ' there, then moving 3.5 mm more to the rule. Title text at T + 3.5 is followed by a
            ' rule at T + 7.
            InjiTop += 3.5
            W = "布基礎底盤の幅"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 10
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)
            InjiTop += 3.5
            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop += 3.5
            ' First header row for the seven 20 mm columns. The If chain picks the label for index
            ' i, and each i matches exactly one branch.
            For i = 0 To 6

                If i = 0 Then
                    W = "地域"
                End If
                If i = 1 Then
                    W = "最深積雪"
                End If
                If i = 2 Then
                    W = "屋根葺材料"
                End If
                If i = 3 Then
                    W = "階数"
                End If
                If i = 4 Then
                    W = "根入れ"
                End If
                If i = 5 Then
                    W = "建物重量"
                End If
                If i = 6 Then
                    W = "長期地耐力"
                End If


                strSize = g.MeasureString(W, ft, 5000, str)
                ' Column i is centred at 10 + 20·i mm: i = 0 at 10, i = 6 at 130. The dividers
                ' drawn later sit at 20, 40, … 140.
                X = PLeft + 10 + 20 * i - strSize.Width / 2
                Y = InjiTop - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

            Next
            ' The width column spans 140 to 180 mm, so its label is centred at 160.
            W = "布基礎底盤の幅 Ｂ (cm)"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 160 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)
            ' The second header line lies 7 mm lower, inside the same header cell. Only the rule
            ' at InjiWW3 from 140 to 180 mm separates it, and only in the right column.
            InjiTop += 7

            For i = 0 To 6

                If i = 0 Then
                    W = ""
                End If


                If i = 1 Then
                    W = ""
                End If
                If i = 2 Then
                    ' The unit under the roof column is empty when Chiiki equals "一般地" and "(等級)"
                    ' otherwise.
                    If Chiiki = "一般地" Then
                        W = ""
                    Else
                        W = "(等級)"
                    End If
                End If
                If i = 3 Then
                    W = ""
                End If
                If i = 4 Then
                    W = ""
                End If
                If i = 5 Then
                    W = "(kN/m2)"

                End If
                If i = 6 Then
                    W = "(kN/m2)"

                End If

                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 10 + 20 * i - strSize.Width / 2
                Y = InjiTop - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

            Next

            ' KisoKankaku is joined into the text as it stands, with no formatting.
            W = "(布基礎間隔 " & KisoKankaku & ")"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 160 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            InjiTop += 3.5
            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop += 3.5

            ' Data row: the selected values, in header order, with the same 20 mm column centres
            ' as the headers.
            For i = 0 To 6


                If i = 0 Then
                    W = Chiiki
                End If
                If i = 1 Then
                    W = Sekisetu
                End If
                If i = 2 Then
                    W = TatemonoJuryo1
                End If
                If i = 3 Then
                    W = Kaisu
                End If
                If i = 4 Then
                    W = Neire
                End If
                If i = 5 Then
                    W = TatemonoJuryo2
                End If
                If i = 6 Then
                    W = Chitairyoku
                End If

                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 10 + 20 * i - strSize.Width / 2
                Y = InjiTop - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

            Next

            W = NunokisoHaba
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 160 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)
            InjiTop += 7


            ' Second data line inside the same data cell; only column 2 (Tokyu) has text, the rest
            ' are drawn as empty strings.
            For i = 0 To 6


                If i = 0 Then
                    W = ""
                End If
                If i = 1 Then
                    W = ""
                End If
                ''  屋根葺材料
                If i = 2 Then
                    W = Tokyu
                End If

                If i = 3 Then
                    W = ""
                End If
                If i = 4 Then
                    W = ""
                End If
                If i = 5 Then
                    W = ""
                End If
                If i = 6 Then
                    W = ""
                End If

                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 10 + 20 * i - strSize.Width / 2
                Y = InjiTop - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

            Next

            ' Closes the table. The outer sides run from InjiWW1. The rule at InjiWW3 splits only
            ' the 140–180 mm header cell. The seven dividers start at InjiWW2 so the title band
            ' stays one merged cell. The last divider, at 140 mm, separates the width column.
            InjiTop += 3.5
            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(P2, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(P2, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
            g.DrawLine(P2, PLeft + 140, InjiWW3, PLeft + 180, InjiWW3)
            For i = 1 To 7
                g.DrawLine(P2, PLeft + i * 20, InjiWW2, PLeft + i * 20, InjiTop)
            Next

            InjiTop += 3.5
            ' Note right-aligned to the table's right edge, 3.5 mm below the bottom rule.
            W = "*印は、告示基準による最低寸法を示す。"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 180 - strSize.Width
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            ' A 10 mm gap, then a new table with fresh boundary heights measured from its own top.
            InjiTop += 10

            InjiWW1 = InjiTop
            InjiWW2 = InjiTop + 7
            InjiWW3 = InjiTop + 14

            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop += 3.5
            ' "*" is measured only for its height. That height vertically centres the title, which
            ' avoids measuring the full title string.
            W = "*"
            strSize = g.MeasureString(W, ft, 1000, str)

            ' Neire "12" and "24" get their own titles; every other value prints the 45 cm title.
            If Neire = "12" Then
                W = "開口部直下の補強筋　　　根入れ深さ 12cm"
            ElseIf Neire = "24" Then
                W = "開口部直下の補強筋　　　根入れ深さ 24cm"
            Else
                W = "開口部直下の補強筋　　　根入れ深さ 45cm"
            End If
            X = PLeft + 10
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            InjiTop += 3.5
            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop += 3.5

            ' This table uses six 30 mm columns centred at 15 + 30·i mm (15, 45, … 165). Index 3
            ' is blank in the first header row, so the label at index 4 (135 mm) sits centred over
            ' the 90–180 mm merged cell.
            For i = 0 To 5


                If i = 0 Then
                    W = "立上り高さ"
                End If
                If i = 1 Then
                    W = "長期地耐力"
                End If
                If i = 2 Then
                    W = "布基礎底盤の幅"
                End If

                If i = 3 Then
                    W = ""
                End If
                If i = 4 Then
                    W = "開口部直下の補強筋"
                End If
                If i = 5 Then
                    W = ""
                End If

                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 15 + 30 * i - strSize.Width / 2
                Y = InjiTop - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

            Next

            InjiTop += 7
            For i = 0 To 5


                If i = 0 Then
                    W = "(cm)"
                End If
                If i = 1 Then
                    W = "(kN/m2)"
                End If
                If i = 2 Then
                    W = "B (cm)"
                End If

                ' When KihonSunpo is 91, the opening widths are multiples of 0.91 m (2 × 0.91 =
                ' 1.82, 3 × = 2.73, 4 × = 3.64). Any other value gives 2.00, 3.00 and 4.00 m.
                If i = 3 Then
                    If KihonSunpo = 91 Then
                        W = "開口幅 W=1.82m"
                    Else
                        W = "開口幅 W=2.00m"
                    End If

                End If
                If i = 4 Then
                    If KihonSunpo = 91 Then
                        W = "開口幅 W=2.73m"
                    Else
                        W = "開口幅 W=3.00m"
                    End If

                End If
                If i = 5 Then
                    If KihonSunpo = 91 Then
                        W = "開口幅 W=3.64m"
                    Else
                        W = "開口幅 W=4.00m"
                    End If

                End If

                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 15 + 30 * i - strSize.Width / 2
                Y = InjiTop - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

            Next

            InjiTop += 3.5
            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop += 3.5

            ' Data row: KisoHeight and Chitairyoku fill the first two columns, and Hokyokin(0) to
            ' Hokyokin(3) fill columns 2 to 5, so Hokyokin needs at least four entries.
            For i = 0 To 5

                If i = 0 Then
                    W = KisoHeight
                End If
                If i = 1 Then
                    W = Chitairyoku
                End If

                If i = 2 Then
                    W = Hokyokin(0)
                End If
                If i = 3 Then
                    W = Hokyokin(1)
                End If
                If i = 4 Then
                    W = Hokyokin(2)
                End If
                If i = 5 Then
                    W = Hokyokin(3)
                End If


                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 15 + 30 * i - strSize.Width / 2
                Y = InjiTop - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)
            Next

            ' Closing rules. The rule at InjiWW3 from 90 to 180 mm splits the merged header.
            ' Dividers at 30, 60 and 90 start at InjiWW2, while those at 120 and 150 start at
            ' InjiWW3 so the top header cell over 90–180 mm stays merged.
            InjiTop += 3.5
            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(P2, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(P2, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
            g.DrawLine(P2, PLeft + 90, InjiWW3, PLeft + 180, InjiWW3)
            For i = 1 To 3
                g.DrawLine(P2, PLeft + i * 30, InjiWW2, PLeft + i * 30, InjiTop)
            Next
            For i = 4 To 5
                g.DrawLine(P2, PLeft + i * 30, InjiWW3, PLeft + i * 30, InjiTop)
            Next

        Else
            ''　ベタ基礎表

            InjiTop = PTop + 15
            ' The mat-slab branch uses the same boundary scheme: title band to InjiWW2, then two
            ' header lines split at InjiWW3.
            InjiWW1 = InjiTop
            InjiWW2 = InjiTop + 7
            InjiWW3 = InjiTop + 14
            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop += 3.5
            ' As in the strip branch, the height of "*" is used to centre the title line.
            W = "*"
            strSize = g.MeasureString(W, ft, 1000, str)
            W = "ベタ基礎のスラブ配筋　　　根入れ深さ 12cm"
            X = PLeft + 10
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            InjiTop += 3.5
            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop += 3.5
            ' Four 20 mm columns centred at 10, 30, 50 and 70 mm. The span label is centred at 100
            ' (80–120 mm), and the slab label at 150 (120–180 mm).
            For i = 0 To 3


                If i = 0 Then
                    W = "地域"
                End If
                If i = 1 Then
                    W = "屋根葺材料"
                End If
                If i = 2 Then
                    W = "階数"
                End If
                If i = 3 Then
                    W = "建物重量"
                End If

                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 10 + 20 * i - strSize.Width / 2
                Y = InjiTop - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

            Next
            W = "短辺方向"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 100 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            W = "スラブ配筋 (mm)"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 150 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            InjiTop += 7
            ' The unit is drawn only under column 3 (70 mm) on the second header line.
            W = "(kN/m2)"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 70 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            W = "スラブスパン(m)"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 100 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            ' The two thickness headers are centred at 135 and 165 mm, in the 30 mm halves of the
            ' 120–180 mm slab cell.
            W = "スラブ厚15cm"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 135 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)
            W = "スラブ厚20cm"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 165 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            InjiTop += 3.5
            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop += 3.5

            ' Data values for the four left columns; they are drawn only once, level with the
            ' first of the three slab rows.
            For i = 0 To 3
                If i = 0 Then
                    W = Chiiki
                End If
                If i = 1 Then
                    W = TatemonoJuryo1
                End If
                If i = 2 Then
                    W = Kaisu
                End If
                If i = 3 Then
                    W = TatemonoJuryo2
                End If

                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 10 + 20 * i - strSize.Width / 2
                Y = InjiTop - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

            Next

            ' Draws three sub-rows from SurabuHyo(0..2, i), 5 mm apart, in the span column and the
            ' two thickness columns. The first index chooses the column, and the second chooses
            ' the sub-row.
            For i = 0 To 2
                W = SurabuHyo(0, i)
                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 100 - strSize.Width / 2
                Y = InjiTop + 5 * i - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

                W = SurabuHyo(1, i)
                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 135 - strSize.Width / 2
                Y = InjiTop + 5 * i - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

                W = SurabuHyo(2, i)
                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 165 - strSize.Width / 2
                Y = InjiTop + 5 * i - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

            Next

            ' The three sub-rows are centred at +0, +5 and +10 mm. Adding 3.5 + 10 puts the bottom
            ' rule 3.5 mm below the last one.
            InjiTop += 3.5 + 10
            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(P2, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(P2, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
            ' Splits only the 120–180 mm header cell. The dividers at 20–80 mm and at 120 start at
            ' InjiWW2, and the one at 150 starts at InjiWW3 so the slab label stays merged above
            ' it.
            g.DrawLine(P2, PLeft + 120, InjiWW3, PLeft + 180, InjiWW3)
            For i = 1 To 4
                g.DrawLine(P2, PLeft + i * 20, InjiWW2, PLeft + i * 20, InjiTop)
            Next
            g.DrawLine(P2, PLeft + 120, InjiWW2, PLeft + 120, InjiTop)

            g.DrawLine(P2, PLeft + 150, InjiWW3, PLeft + 150, InjiTop)

            InjiTop += 3.5
            ' Right-aligned legend below the slab table.
            W = "Ｓ：シングル配筋　　Ｄ：ダブル配筋"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 180 - strSize.Width
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            ' This table has three header lines, so InjiWW4 (+21 mm) is also recorded; it
            ' separates the second and third header lines on the right side.
            InjiTop += 10
            InjiWW1 = InjiTop
            InjiWW2 = InjiTop + 7
            InjiWW3 = InjiTop + 14
            InjiWW4 = InjiTop + 21
            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop += 3.5
            W = "*"
            strSize = g.MeasureString(W, ft, 1000, str)
            ' This title always shows 12 cm, whatever Neire holds.
            W = "開口部直下の補強筋　　　根入れ深さ 12cm"
            X = PLeft + 10
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            InjiTop += 3.5
            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop += 3.5

            ' Two 16 mm columns centred at 8 and 24 mm. The span column covers 32–72 mm (centre
            ' 52), and the reinforcement area covers 72–180 mm.
            For i = 0 To 1


                If i = 0 Then
                    W = "階数"
                End If
                If i = 1 Then
                    W = "立上り高"
                End If

                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 8 + 16 * i - strSize.Width / 2
                Y = InjiTop - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

            Next
            W = "短辺方向"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 52 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            ' Centred at 126 mm, the middle of the 72–180 mm area, which stays one cell in the
            ' first header line.
            W = "開口部直下の補強筋　Ｗ：開口幅"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 126 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            InjiTop += 7
            W = "(cm)"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 24 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            W = "スラブスパン"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 52 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            ' The second header line splits the area at 126 mm into 72–126 (centre 99) and 126–180
            ' (centre 153).
            W = "建物外周"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 99 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)
            W = "建物内部"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 153 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            InjiTop += 7
            ' Third header line: six 18 mm cells from 72 mm, centred at 81, 99, 117, 135, 153 and
            ' 171. The three widths are repeated once for each half.
            W = "(m)"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 52 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            W = "W:1.82m"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 81 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            ' Reuses the width just measured for "W:1.82m", since the same text is drawn again in
            ' the second half.
            X = PLeft + 135 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            W = "W:2.73m"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 99 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)
            X = PLeft + 153 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            W = "W:3.64m"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 117 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)
            X = PLeft + 171 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)


            InjiTop += 3.5
            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop += 3.5

            ' Bound written as 2 - 1, so the loop runs i = 0 and 1: the floor count and KisoHeight
            ' in the two 16 mm columns.
            For i = 0 To 2 - 1
                If i = 0 Then
                    W = Kaisu
                End If
                If i = 1 Then
                    W = KisoHeight
                End If
                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 8 + 16 * i - strSize.Width / 2
                Y = InjiTop - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

            Next

            ' Draws three sub-rows, 5 mm apart, of SurabuHyo. Index 0 is the span column, and
            ' indexes 3 to 8 are the six 18 mm cells in left-to-right order, so the array needs
            ' first-index entries 0 and 3 to 8.
            For i = 0 To 2
                W = SurabuHyo(0, i)
                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 52 - strSize.Width / 2
                Y = InjiTop + 5 * i - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

                W = SurabuHyo(3, i)
                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 81 - strSize.Width / 2
                Y = InjiTop + 5 * i - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

                W = SurabuHyo(4, i)
                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 99 - strSize.Width / 2
                Y = InjiTop + 5 * i - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

                W = SurabuHyo(5, i)
                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 117 - strSize.Width / 2
                Y = InjiTop + 5 * i - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

                W = SurabuHyo(6, i)
                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 135 - strSize.Width / 2
                Y = InjiTop + 5 * i - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

                W = SurabuHyo(7, i)
                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 153 - strSize.Width / 2
                Y = InjiTop + 5 * i - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

                W = SurabuHyo(8, i)
                strSize = g.MeasureString(W, ft, 5000, str)
                X = PLeft + 171 - strSize.Width / 2
                Y = InjiTop + 5 * i - strSize.Height / 2
                g.DrawString(W, ft, Brushes.Black, X, Y)

            Next


            ' Same 3.5 + 10 mm step as the first slab table, to clear the three 5 mm sub-rows.
            InjiTop += 3.5 + 10
            g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(P2, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(P2, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            ' Rules at InjiWW3 and InjiWW4 from 72 mm divide the three header lines of the right
            ' area. Dividers at 16, 32 and 72 mm start at InjiWW2. The 18 mm dividers start at
            ' InjiWW4. The one at 126 mm starts at InjiWW3, separating the two halves.
            g.DrawLine(P2, PLeft + 72, InjiWW3, PLeft + 180, InjiWW3)
            g.DrawLine(P2, PLeft + 72, InjiWW4, PLeft + 180, InjiWW4)
            For i = 0 To 1
                g.DrawLine(P2, PLeft + 16 + i * 16, InjiWW2, PLeft + 16 + i * 16, InjiTop)
            Next
            g.DrawLine(P2, PLeft + 72, InjiWW2, PLeft + 72, InjiTop)
            For i = 1 To 5
                g.DrawLine(P2, PLeft + 72 + i * 18, InjiWW4, PLeft + 72 + i * 18, InjiTop)
            Next
            g.DrawLine(P2, PLeft + 126, InjiWW3, PLeft + 126, InjiTop)

            InjiTop += 3.5
            ' Right-aligned note under the second slab table.
            W = "※別途構造計算により検討が必要"
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 180 - strSize.Width
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)


        End If

        ' Corner table, shared by both branches. It uses five boundary heights, 7 mm apart,
        ' because it has a title line, a rise line and three header lines.
        InjiTop += 10
        InjiWW1 = InjiTop
        InjiWW2 = InjiTop + 7
        InjiWW3 = InjiTop + 14
        InjiWW4 = InjiTop + 21
        InjiWW5 = InjiTop + 28
        g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop += 3.5
        ' The "*" height measured here is also used to centre the KisoHeight line below, since
        ' strSize is not re-measured before it.
        W = "*"
        strSize = g.MeasureString(W, ft, 1000, str)

        ' Title depends on Neire being "12", "24" or "45".
        If Neire = "12" Then
            W = "建物隅部の配筋表　　　　根入れ深さ 12cm"
        End If
        If Neire = "24" Then
            W = "建物隅部の配筋表　　　　根入れ深さ 24cm"
        End If
        If Neire = "45" Then
            W = "建物隅部の配筋表　　　　根入れ深さ 45cm"
        End If
        X = PLeft + 10
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        InjiTop += 3.5
        g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop += 3.5
        If KisoHeight = "30" Then
            W = "基礎の立上り 30cm"
        End If
        If KisoHeight = "40" Then
            W = "基礎の立上り 40cm"
        End If

        X = PLeft + 10
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)


        InjiTop += 3.5
        g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop += 3.5

        ' First header line. The labels at 18 mm sit in the 0–36 mm cell, which has no inner rule,
        ' so the two labels stacked at 18 mm read as one cell. The shear label is centred at 54 mm
        ' over 36–72.
        W = "柱脚の存在"
        strSize = g.MeasureString(W, ft, 5000, str)
        X = PLeft + 18 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        W = "基礎梁のせん断力"
        strSize = g.MeasureString(W, ft, 5000, str)
        X = PLeft + 54 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        ' The printed section depth is Neire plus KisoHeight. For example, Neire "24" with
        ' KisoHeight "30" gives 12cm×54cm, and "45" with "40" gives 12cm×85cm.
        If Neire = "12" Then
            If KisoHeight = "30" Then
                W = "基礎梁の配筋 (基礎断面:12cm×42cm)"
            End If
            If KisoHeight = "40" Then
                W = "基礎梁の配筋 (基礎断面:12cm×52cm)"
            End If

        ElseIf Neire = "24" Then
            If KisoHeight = "30" Then
                W = "基礎梁の配筋 (基礎断面:12cm×54cm)"
            End If
            If KisoHeight = "40" Then
                W = "基礎梁の配筋 (基礎断面:12cm×64cm)"
            End If
        ElseIf Neire = "45" Then
            If KisoHeight = "30" Then
                W = "基礎梁の配筋 (基礎断面:12cm×75cm)"
            End If
            If KisoHeight = "40" Then
                W = "基礎梁の配筋 (基礎断面:12cm×85cm)"
            End If
        End If
        ' Centred at 126 mm over the 72–180 mm area.
        strSize = g.MeasureString(W, ft, 5000, str)
        X = PLeft + 126 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        InjiTop += 7

        W = "接合部倍率"
        strSize = g.MeasureString(W, ft, 5000, str)
        X = PLeft + 18 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        ' Q and τ are centred at 45 and 63 mm, the 18 mm halves of 36–72.
        W = "Q (kN)"
        strSize = g.MeasureString(W, ft, 5000, str)
        X = PLeft + 45 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        W = "τ(N/mm2)"
        strSize = g.MeasureString(W, ft, 5000, str)
        X = PLeft + 63 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        ' Wall lengths are centred at 90, 126 and 162 mm over three 36 mm cells. With KihonSunpo
        ' 91 they are 0.91 m × 1, 1.5 and 2 (0.910, 1.365, 1.820); otherwise 1.000, 1.500 and
        ' 2.000.
        If KihonSunpo = 91 Then
            W = "壁長さ 0.910m"
        Else
            W = "壁長さ 1.000m"
        End If

        strSize = g.MeasureString(W, ft, 5000, str)
        X = PLeft + 90 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        If KihonSunpo = 91 Then
            W = "壁長さ 1.365m"
        Else
            W = "壁長さ 1.500m"
        End If

        strSize = g.MeasureString(W, ft, 5000, str)
        X = PLeft + 126 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        If KihonSunpo = 91 Then
            W = "壁長さ 1.820m"
        Else
            W = "壁長さ 2.000m"
        End If
        strSize = g.MeasureString(W, ft, 5000, str)
        X = PLeft + 162 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        InjiTop += 7

        ' Third header line: each 36 mm wall-length cell is split into an M half (81, 117, 153)
        ' and a reinforcement half (99, 135, 171).
        W = "M(kN･m)"
        strSize = g.MeasureString(W, ft, 5000, str)
        X = PLeft + 81 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        X = PLeft + 117 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        X = PLeft + 153 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        W = "補強筋"
        strSize = g.MeasureString(W, ft, 5000, str)
        X = PLeft + 99 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        X = PLeft + 135 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        X = PLeft + 171 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)


        InjiTop += 3.5
        g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop += 3.5

        ' Eight data rows, 5 mm apart, from HaikinHyo(0, i) in the left column. The second index
        ' runs 0 to 7, so each column needs eight entries.
        For i = 0 To 7
            W = HaikinHyo(0, i)
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 18 - strSize.Width / 2
            Y = InjiTop + 5 * i - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

        Next

        ' HaikinHyo columns 1 to 8 are drawn at the fixed X centres given here for each of the
        ' eight rows.
        For i = 0 To 7
            W = HaikinHyo(1, i)
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 50 - strSize.Width / 2
            Y = InjiTop + 5 * i - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            W = HaikinHyo(2, i)
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 68 - strSize.Width / 2
            Y = InjiTop + 5 * i - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            W = HaikinHyo(3, i)
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 86 - strSize.Width / 2
            Y = InjiTop + 5 * i - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            W = HaikinHyo(4, i)
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 99 - strSize.Width / 2
            Y = InjiTop + 5 * i - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            W = HaikinHyo(5, i)
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 122 - strSize.Width / 2
            Y = InjiTop + 5 * i - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            W = HaikinHyo(6, i)
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 135 - strSize.Width / 2
            Y = InjiTop + 5 * i - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            W = HaikinHyo(7, i)
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 158 - strSize.Width / 2
            Y = InjiTop + 5 * i - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

            W = HaikinHyo(8, i)
            strSize = g.MeasureString(W, ft, 5000, str)
            X = PLeft + 171 - strSize.Width / 2
            Y = InjiTop + 5 * i - strSize.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)

        Next

        ' Eight rows centred at +0 to +35 mm; adding 3.5 + 35 places the bottom rule 3.5 mm below
        ' the last.
        InjiTop += 3.5 + 35
        g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(P2, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(P2, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)


        ' Each inner divider starts at the boundary of the highest header line it splits. 36 and
        ' 72 mm start at InjiWW3. 54, 108 and 144 start at InjiWW4, below the shear and area
        ' labels. 90, 126 and 162 start at InjiWW5, leaving each wall-length label merged over its
        ' M and reinforcement pair.
        g.DrawLine(P2, PLeft + 36, InjiWW3, PLeft + 36, InjiTop)
        g.DrawLine(P2, PLeft + 54, InjiWW4, PLeft + 54, InjiTop)
        g.DrawLine(P2, PLeft + 72, InjiWW3, PLeft + 72, InjiTop)
        g.DrawLine(P2, PLeft + 90, InjiWW5, PLeft + 90, InjiTop)
        g.DrawLine(P2, PLeft + 108, InjiWW4, PLeft + 108, InjiTop)
        g.DrawLine(P2, PLeft + 126, InjiWW5, PLeft + 126, InjiTop)
        g.DrawLine(P2, PLeft + 144, InjiWW4, PLeft + 144, InjiTop)
        g.DrawLine(P2, PLeft + 162, InjiWW5, PLeft + 162, InjiTop)

        ' Horizontal splits: InjiWW4 across 36–180 mm and InjiWW5 across 72–180 mm, so the left 36
        ' mm label cell stays open across all three header lines.
        g.DrawLine(P2, PLeft + 36, InjiWW4, PLeft + 180, InjiWW4)
        g.DrawLine(P2, PLeft + 72, InjiWW5, PLeft + 180, InjiWW5)

        InjiTop += 3.5
        ' Right-aligned note below the corner table.
        W = "※別途構造計算により検討が必要"
        strSize = g.MeasureString(W, ft, 5000, str)
        X = PLeft + 180 - strSize.Width
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        ' Releases the last font, the pen and the StringFormat, all created by this method. The
        ' Graphics belongs to the caller and is not disposed here.
        ft.Dispose()
        P2.Dispose()
        str.Dispose()

    End Sub


End Class
