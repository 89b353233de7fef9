' Draws one floor's plan onto g: outlines and labels, the floor below when one applies, and an
' optional overlay of thick coloured segments. If MMKai isn't 1, it first draws floor m from
' CadData. Those are thin edges, "Bal" room labels, and type-10 lines with their labels. It then
' draws the current floor's edges and room names in teal on top. Finally it adds segments from
' MensekiData or KabetyoData when INSATUNO is 1 or 2. It reads the shared CadData and counters,
' and overwrites the class-level wxx1, wxx2, wyy1, wyy2, YukaZahyo, aaaX, aaaY and SitumeiHyoji,
' so callers shouldn't rely on their values afterwards.
Imports System.Math

Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Lines are drawn at the stored coordinates as they are. Strings are drawn inside a temporary
    ''' y-flip with y negated, so each ScaleTransform(1, -1) before a DrawString is paired with a
    ''' second one after it, which cancels it.
    ''' </summary>
    Private Sub 一般床作図(ByVal g As Graphics)

        ' pen01 and strBrush are reassigned by nearly every pass below, so the colour of each draw
        ' call is whatever the closest assignment above it set.
        Dim pen01 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim strBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim hatchBrush1 As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)

        Dim fontsize As Single = 9
        ' This font is replaced by the scaled font chosen further down before any text is measured
        ' or drawn.
        Dim fnt As New Font(InsatuFont, fontsize, FontStyle.Regular)
        Dim textFormat As New StringFormat()

        Dim jenpts1(2) As Point
        jenpts1(0) = New Point(-3000, -3000)
        jenpts1(1) = New Point(-1000, -3000)
        jenpts1(2) = New Point(-2500, -500)

        Dim pts() As Point = jenpts1
        Dim buf1(3) As Single
        Dim buf2(3) As Single
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim m As Integer = 0
        Dim kc As Integer = 0
        Dim moji As String = ""
        Dim KabeBuf As Double = 0.0
        Dim KakudoBuf As Double = 0.0

        Dim maxcad(30, 4)
        Dim moji2 As String = ""
        Dim moji3 As String = ""
        Dim pdat(4) As Integer

        ' With no CadData rows, the method ends before any drawing, including the MensekiData and
        ' KabetyoData overlays at the end.
        If (LineCount = 0) Then
            Exit Sub
        End If

        ' The font shrinks as GridBairitu grows: GridBairitu 1 gives 800 / 2 = 400, and
        ' GridBairitu 3 gives 200.
        fontsize = 800 / (1 + GridBairitu)

        ' Only an exact match on the first family name picks the first proportional family; any
        ' other InsatuFont value falls through to the second.
        If (InsatuFont = "ＭＳ ゴシック") Then
            fnt = New Font("ＭＳ Ｐゴシック", fontsize, FontStyle.Regular)
        Else
            fnt = New Font("ＭＳ Ｐ明朝", fontsize, FontStyle.Regular)
        End If

        '図面描画指示の時
        If MMKai <> 1 Then
            '平面でも２Ｆ３ＦでもＣｏｕｎｔは同じ

            If MMKai = 4 Then
                ' m selects the floor drawn beneath the current one: Kaidate 0, 1 and 2 give m =
                ' 1, 2 and 3. Any other Kaidate leaves m at its initial 0.
                If Kaidate = 0 Then
                    m = 1
                End If
                If Kaidate = 1 Then
                    m = 2
                End If
                If Kaidate = 2 Then
                    m = 3
                End If
            Else
                ' For other MMKai values the floor directly below is used, so MMKai 3 gives m = 2.
                m = MMKai - 1
            End If

            '下階記入
            For i = 1 To LineCount
                ' Column 8 holds the floor number. Types 2, 5 and 500 are the polygon edges that
                ' the label passes below also group by room.
                If CadData(i, 8) = m Then
                    If CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500 Then
                        moji2 = ""
                        ' Val returns 0 for text that doesn't start with a number, so moji2 gets
                        ' the name only then. A numeric name such as "12" leaves moji2 empty, and
                        ' such a row is treated as not "Bal".
                        If Val(CadData(i, 5)) = 0 Then
                            moji2 = CadData(i, 5)
                        End If
                        ' Ordinary edges of the lower floor are drawn black and 20 wide.
                        If moji2 <> "Bal" Then
                            pen01 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
                            pen01.Width = 20
                            pen01.DashStyle = Drawing2D.DashStyle.Solid
                            'ここが各頂点からの描画になっている
                            'G006対応で下記変更
                            For j = 1 To 4
                                ' Columns 1 to 4 hold x1, y1, x2, y2 as text. Int rounds down, so
                                ' "1234.7" gives 1234 and "-0.5" gives -1.
                                pdat(j) = Int(Val(CadData(i, j)))
                            Next
                            g.DrawLine(pen01, pdat(1), pdat(2), pdat(3), pdat(4))
                        Else
                            ' Edges named "Bal" use a wider purple pen (30) so they stand out from
                            ' the black ones.
                            pen01 = New Pen(ColorTranslator.FromOle(RGB(153, 0, 204)))
                            pen01.Width = 30
                            pen01.DashStyle = Drawing2D.DashStyle.Solid
                            'G006対応で下記変更
                            For j = 1 To 4
                                pdat(j) = Int(Val(CadData(i, j)))
                            Next
                            g.DrawLine(pen01, pdat(1), pdat(2), pdat(3), pdat(4))
                        End If
                    End If
                End If
            Next

            ' This purple brush serves every "Bal" label on the lower floor.
            strBrush = New SolidBrush(ColorTranslator.FromOle(RGB(153, 0, 204)))

            ' For each room number k (column 9), the scan finds type-2 rows on floor m with column
            ' 11 = 0. The first matching row decides: if its name isn't "Bal", the scan for that
            ' room stops, so only rooms whose edges are named "Bal" get a label here.
            If Kaku4Count > 0 Then
                For k = 1 To Kaku4Count
                    '部屋名表示
                    j = 0

                    For i = 1 To LineCount

                        If CadData(i, 9) = k And _
                           CadData(i, 8) = m And _
                           CadData(i, 0) = 2 And _
                           CadData(i, 11) = 0 Then

                            moji2 = ""
                            If Val(CadData(i, 5)) = 0 Then
                                moji2 = CadData(i, 5)
                            End If

                            If moji2 = "Bal" Then
                                ' j counts the matching edges of room k, and only the first four
                                ' shape the label position.
                                j = j + 1

                                If j = 1 Then
                                    ' The first edge initialises the box. Each endpoint pair is
                                    ' ordered so that wxx1 <= wxx2 and wyy1 <= wyy2 from the
                                    ' start.
                                    If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                        wxx1 = Val(CadData(i, 1))
                                        wxx2 = Val(CadData(i, 3))
                                    Else
                                        wxx2 = Val(CadData(i, 1))
                                        wxx1 = Val(CadData(i, 3))
                                    End If
                                    If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                        wyy1 = Val(CadData(i, 2))
                                        wyy2 = Val(CadData(i, 4))
                                    Else
                                        wyy2 = Val(CadData(i, 2))
                                        wyy1 = Val(CadData(i, 4))
                                    End If
                                ElseIf j = 2 Or j = 3 Or j = 4 Then
                                    ' Edges 2 to 4 only widen the box: the smaller endpoint is
                                    ' compared to the minimum and the larger to the maximum.
                                    If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                        If wxx1 > Val(CadData(i, 1)) Then
                                            wxx1 = Val(CadData(i, 1))
                                        End If
                                        If wxx2 < Val(CadData(i, 3)) Then
                                            wxx2 = Val(CadData(i, 3))
                                        End If
                                    Else
                                        If wxx1 > Val(CadData(i, 3)) Then
                                            wxx1 = Val(CadData(i, 3))
                                        End If
                                        If wxx2 < Val(CadData(i, 1)) Then
                                            wxx2 = Val(CadData(i, 1))
                                        End If
                                    End If
                                    If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                        If wyy1 > Val(CadData(i, 2)) Then
                                            wyy1 = Val(CadData(i, 2))
                                        End If
                                        If wyy2 < Val(CadData(i, 4)) Then
                                            wyy2 = Val(CadData(i, 4))
                                        End If
                                    Else
                                        If wyy1 > Val(CadData(i, 4)) Then
                                            wyy1 = Val(CadData(i, 4))
                                        End If
                                        If wyy2 < Val(CadData(i, 2)) Then
                                            wyy2 = Val(CadData(i, 2))
                                        End If
                                    End If
                                    ' After the fourth edge the label goes at the box centre.
                                    ' Edges spanning x 0..3000 and y 0..2000 give the point (1500,
                                    ' 1000).
                                    If j = 4 Then
                                        moji = "Bal"
                                        ' With the menu item unchecked, the room is skipped before
                                        ' the flip, so no ScaleTransform is left unpaired.
                                        If 部屋名表示ToolStripMenuItem.Checked = False Then
                                            Exit For
                                        End If
                                        ' The flip keeps the text upright. The y position is
                                        ' negated to match, and the second ScaleTransform after
                                        ' DrawString cancels this one.
                                        g.ScaleTransform(1.0, -1.0)
                                        pdat(1) = CInt(Int((Val(wxx1) + Val(wxx2)) / 2))
                                        pdat(2) = CInt(Int((Val(wyy1) + Val(wyy2)) / 2))
                                        ' The string is measured with a 3000-unit layout width so
                                        ' it can be centred. A width of 1200 around x = 1500 gives
                                        ' stextXpos = 900.
                                        Dim stextSize As SizeF = g.MeasureString(moji, fnt, 3000, textFormat)
                                        Dim stextXpos As Single = pdat(1) - Math.Round(stextSize.Width / 2, 0)
                                        Dim stextYpos As Single = -pdat(2) - Math.Round(stextSize.Height / 2, 0)
                                        g.DrawString(moji, fnt, strBrush, stextXpos, stextYpos)
                                        g.ScaleTransform(1.0, -1.0)
                                        Exit For
                                    End If
                                End If
                            Else
                                ' The first non-"Bal" edge of room k ends its scan without a
                                ' label.
                                Exit For
                            End If

                        End If
                    Next

                Next
            End If


            ' Rooms with column 11 non-zero are labelled at the midpoint between the start points
            ' of their first and third edges, which is a diagonal of a four-edge loop.
            If Kaku4Count > 0 Then
                For k = 1 To Kaku4Count
                    '部屋名表示
                    j = 0

                    For i = 1 To LineCount

                        If CadData(i, 9) = k And _
                           CadData(i, 8) = m And _
                           CadData(i, 0) = 2 And _
                           CadData(i, 11) <> 0 Then

                            moji2 = ""
                            If Val(CadData(i, 5)) = 0 Then
                                moji2 = CadData(i, 5)
                            End If

                            If moji2 = "Bal" Then
                                j = j + 1

                                If j = 1 Then
                                    ' Only the start point (columns 1, 2) of each edge is kept, in
                                    ' the shared YukaZahyo slots 0 to 3.
                                    YukaZahyo(0, 0) = CadData(i, 1)
                                    YukaZahyo(0, 1) = CadData(i, 2)
                                ElseIf j = 2 Then
                                    YukaZahyo(1, 0) = CadData(i, 1)
                                    YukaZahyo(1, 1) = CadData(i, 2)
                                ElseIf j = 3 Then
                                    YukaZahyo(2, 0) = CadData(i, 1)
                                    YukaZahyo(2, 1) = CadData(i, 2)
                                Else
                                    ' The Else is reached on the fourth edge. It draws and exits
                                    ' the scan, so j never goes past 4 here.
                                    If j = 4 Then
                                        YukaZahyo(3, 0) = CadData(i, 1)
                                        YukaZahyo(3, 1) = CadData(i, 2)
                                    End If
                                    moji = "Bal"
                                    If 部屋名表示ToolStripMenuItem.Checked = False Then
                                        Exit For
                                    End If
                                    g.ScaleTransform(1.0, -1.0)
                                    ' Start points (0,0), (4000,0), (4000,2000), (0,2000) give a
                                    ' label at ((0+4000)/2, (0+2000)/2) = (2000, 1000).
                                    pdat(1) = CInt(Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2))
                                    pdat(2) = CInt(Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2))
                                    Dim stextSize As SizeF = g.MeasureString(moji, fnt, 3000, textFormat)
                                    Dim stextXpos As Single = pdat(1) - Math.Round(stextSize.Width / 2, 0)
                                    Dim stextYpos As Single = -pdat(2) - Math.Round(stextSize.Height / 2, 0)
                                    g.DrawString(moji, fnt, strBrush, stextXpos, stextYpos)
                                    g.ScaleTransform(1.0, -1.0)
                                    Exit For
                                End If
                            Else
                                Exit For
                            End If

                        End If
                    Next
                Next
            End If

            ' Type-5 rooms have three edges, and their label goes at the centroid of the three
            ' start points.
            If Kaku3Count > 0 Then
                For k = 1 To Kaku3Count
                    '部屋名表示
                    j = 0

                    For i = 1 To LineCount

                        If CadData(i, 9) = k And _
                           CadData(i, 8) = m And _
                           CadData(i, 0) = 5 Then

                            moji2 = ""
                            If Val(CadData(i, 5)) = 0 Then
                                moji2 = CadData(i, 5)
                            End If

                            If moji2 = "Bal" Then
                                j = j + 1

                                If j = 1 Then
                                    ' aaaX(3) and aaaY(3) repeat the first point as a closing
                                    ' vertex; the centroid below reads only indices 0 to 2.
                                    aaaX(0) = CadData(i, 1)
                                    aaaY(0) = CadData(i, 2)
                                    aaaX(3) = CadData(i, 1)
                                    aaaY(3) = CadData(i, 2)
                                ElseIf j = 2 Then
                                    aaaX(1) = CadData(i, 1)
                                    aaaY(1) = CadData(i, 2)
                                Else
                                    If j = 3 Then
                                        aaaX(2) = CadData(i, 1)
                                        aaaY(2) = CadData(i, 2)
                                    End If
                                    moji = "Bal"
                                    If 部屋名表示ToolStripMenuItem.Checked = False Then
                                        Exit For
                                    End If
                                    g.ScaleTransform(1.0, -1.0)
                                    ' Start points (0,0), (3000,0), (0,3000) give (3000 / 3, 3000
                                    ' / 3) = (1000, 1000), with Int rounding down any fraction.
                                    pdat(1) = CInt(Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3))
                                    pdat(2) = CInt(Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3))
                                    Dim stextSize As SizeF = g.MeasureString(moji, fnt, 3000, textFormat)
                                    Dim stextXpos As Single = pdat(1) - Math.Round(stextSize.Width / 2, 0)
                                    Dim stextYpos As Single = -pdat(2) - Math.Round(stextSize.Height / 2, 0)
                                    g.DrawString(moji, fnt, strBrush, stextXpos, stextYpos)
                                    g.ScaleTransform(1.0, -1.0)
                                    Exit For
                                End If
                            Else
                                Exit For
                            End If
                        End If
                    Next
                Next
            End If

            ' Type-500 rooms don't use edge geometry for their label: the first matching row
            ' supplies both the name check and the position.
            If TakakuYukaCount > 0 Then
                For k = 1 To TakakuYukaCount
                    '部屋名表示

                    For i = 1 To LineCount
                        If CadData(i, 9) = k And _
                           CadData(i, 8) = m And _
                           CadData(i, 0) = 500 Then

                            moji2 = ""
                            If Val(CadData(i, 5)) = 0 Then
                                moji2 = CadData(i, 5)
                            End If

                            If moji2 = "Bal" Then
                                ' Columns 12 and 13 hold the label point directly. buf1 is Single,
                                ' so the text is converted on assignment.
                                buf1(0) = CadData(i, 12)
                                buf1(1) = CadData(i, 13)
                                moji = "Bal"
                                If 部屋名表示ToolStripMenuItem.Checked = False Then
                                    Exit For
                                End If
                                g.ScaleTransform(1.0, -1.0)
                                Dim stextSize As SizeF = g.MeasureString(moji, fnt, 3000, textFormat)
                                Dim stextXpos As Single = buf1(0) - Math.Round(stextSize.Width / 2, 0)
                                Dim stextYpos As Single = (-buf1(1)) - Math.Round(stextSize.Height / 2, 0)
                                g.DrawString(moji, fnt, strBrush, stextXpos, stextYpos)
                                g.ScaleTransform(1.0, -1.0)
                                Exit For
                            Else
                                Exit For
                            End If
                        End If
                    Next
                Next
            End If

            'G008対応で下記追加
            For i = 1 To LineCount
                ' Type-10 lines on floor m are drawn after the lower floor's edges and labels, so
                ' they lie on top of them. Column 15 = 1 selects green; anything else selects red,
                ' both 40 wide.
                If CadData(i, 8) = m Then
                    If CadData(i, 0) = 10 Then
                        If CadData(i, 15) = 1 Then
                            pen01 = New Pen(ColorTranslator.FromOle(RGB(4, 124, 32)))
                            pen01.DashStyle = Drawing2D.DashStyle.Solid
                            pen01.Width = 40
                        Else
                            pen01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            pen01.DashStyle = Drawing2D.DashStyle.Solid
                            pen01.Width = 40
                        End If
                        For j = 1 To 4
                            pdat(j) = Int(Val(CadData(i, j)))
                        Next
                        g.DrawLine(pen01, pdat(1), pdat(2), pdat(3), pdat(4))
                    End If
                End If
            Next

            '段差小屋裏
            If Kaku4Count > 0 Then
                ' Labels for type-10 rooms with column 11 = 0 use the same bounding-box centre as
                ' the "Bal" pass. There is no name check, so every room k with at least four such
                ' edges is labelled.
                For k = 1 To Kaku4Count
                    'G008対応で下記変更
                    '部屋名表示
                    j = 0

                    For i = 1 To LineCount

                        If CadData(i, 9) = k And _
                           CadData(i, 8) = m And _
                           CadData(i, 0) = 10 And _
                           CadData(i, 11) = 0 Then

                            'G008対応で下記追加
                            j = j + 1
                            If j = 1 Then
                                If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                    wxx1 = Val(CadData(i, 1))
                                    wxx2 = Val(CadData(i, 3))
                                Else
                                    wxx2 = Val(CadData(i, 1))
                                    wxx1 = Val(CadData(i, 3))
                                End If
                                If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                    wyy1 = Val(CadData(i, 2))
                                    wyy2 = Val(CadData(i, 4))
                                Else
                                    wyy2 = Val(CadData(i, 2))
                                    wyy1 = Val(CadData(i, 4))
                                End If
                            ElseIf j = 2 Or j = 3 Or j = 4 Then
                                If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                    If wxx1 > Val(CadData(i, 1)) Then
                                        wxx1 = Val(CadData(i, 1))
                                    End If
                                    If wxx2 < Val(CadData(i, 3)) Then
                                        wxx2 = Val(CadData(i, 3))
                                    End If
                                Else
                                    If wxx1 > Val(CadData(i, 3)) Then
                                        wxx1 = Val(CadData(i, 3))
                                    End If
                                    If wxx2 < Val(CadData(i, 1)) Then
                                        wxx2 = Val(CadData(i, 1))
                                    End If
                                End If
                                If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                    If wyy1 > Val(CadData(i, 2)) Then
                                        wyy1 = Val(CadData(i, 2))
                                    End If
                                    If wyy2 < Val(CadData(i, 4)) Then
                                        wyy2 = Val(CadData(i, 4))
                                    End If
                                Else
                                    If wyy1 > Val(CadData(i, 4)) Then
                                        wyy1 = Val(CadData(i, 4))
                                    End If
                                    If wyy2 < Val(CadData(i, 2)) Then
                                        wyy2 = Val(CadData(i, 2))
                                    End If
                                End If
                                If j = 4 Then
                                    ' Column 15 of the fourth edge picks both the brush colour and
                                    ' the fixed text. It matches the green and red pens used for
                                    ' the lines above.
                                    If CadData(i, 15) = 1 Then
                                        strBrush = New SolidBrush(ColorTranslator.FromOle(RGB(4, 124, 32)))
                                        moji = "太陽光Ｐ"
                                    Else
                                        strBrush = New SolidBrush(ColorTranslator.FromOle(RGB(200, 0, 0)))
                                        moji = "小屋裏"
                                    End If

                                    ' strBrush has already been switched even when the label is
                                    ' skipped, but the pass that follows sets it again before
                                    ' drawing.
                                    If 部屋名表示ToolStripMenuItem.Checked = False Then
                                        Exit For
                                    End If

                                    g.ScaleTransform(1.0, -1.0)
                                    pdat(1) = CInt(Int((Val(wxx1) + Val(wxx2)) / 2))
                                    pdat(2) = CInt(Int((Val(wyy1) + Val(wyy2)) / 2))
                                    Dim stextSize As SizeF = g.MeasureString(moji, fnt, 3000, textFormat)
                                    Dim stextXpos As Single = pdat(1) - Math.Round(stextSize.Width / 2, 0)
                                    Dim stextYpos As Single = -pdat(2) - Math.Round(stextSize.Height / 2, 0)
                                    g.DrawString(moji, fnt, strBrush, stextXpos, stextYpos)
                                    g.ScaleTransform(1.0, -1.0)
                                    Exit For
                                End If
                            End If
                        End If

                    Next
                Next
            End If

            '段差小屋裏
            If Kaku4Count > 0 Then
                ' Type-10 rooms with column 11 non-zero get the diagonal-midpoint position, as in
                ' the type-2 pass, again without a name check.
                For k = 1 To Kaku4Count
                    'G008対応で下記変更
                    '部屋名表示
                    j = 0

                    For i = 1 To LineCount

                        If CadData(i, 9) = k And _
                        CadData(i, 8) = m And _
                        CadData(i, 0) = 10 And _
                        CadData(i, 11) <> 0 Then

                            'G008対応で下記追加
                            j = j + 1

                            If j = 1 Then
                                ' Each step stores only the start point of the edge; the label
                                ' uses slots 0 and 2.
                                YukaZahyo(0, 0) = CadData(i, 1)
                                YukaZahyo(0, 1) = CadData(i, 2)
                            ElseIf j = 2 Then
                                YukaZahyo(1, 0) = CadData(i, 1)
                                YukaZahyo(1, 1) = CadData(i, 2)
                            ElseIf j = 3 Then
                                YukaZahyo(2, 0) = CadData(i, 1)
                                YukaZahyo(2, 1) = CadData(i, 2)
                            Else
                                If j = 4 Then
                                    YukaZahyo(3, 0) = CadData(i, 1)
                                    YukaZahyo(3, 1) = CadData(i, 2)
                                End If
                                If CadData(i, 15) = 1 Then
                                    strBrush = New SolidBrush(ColorTranslator.FromOle(RGB(4, 124, 32)))
                                    moji = "太陽光Ｐ"
                                Else
                                    strBrush = New SolidBrush(ColorTranslator.FromOle(RGB(200, 0, 0)))
                                    moji = "小屋裏"
                                End If

                                If 部屋名表示ToolStripMenuItem.Checked = False Then
                                    Exit For
                                End If

                                g.ScaleTransform(1.0, -1.0)
                                ' The label sits halfway between the first and third start points,
                                ' rounded down by Int.
                                pdat(1) = CInt(Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2))
                                pdat(2) = CInt(Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2))
                                Dim stextSize As SizeF = g.MeasureString(moji, fnt, 3000, textFormat)
                                Dim stextXpos As Single = pdat(1) - Math.Round(stextSize.Width / 2, 0)
                                Dim stextYpos As Single = -pdat(2) - Math.Round(stextSize.Height / 2, 0)
                                g.DrawString(moji, fnt, strBrush, stextXpos, stextYpos)
                                g.ScaleTransform(1.0, -1.0)
                                Exit For
                            End If
                        End If
                    Next
                Next
            End If

        End If

        ' The current floor is drawn for every MMKai, including 1, and after the lower floor so it
        ' covers it. Only edges not named "Bal" are drawn, in teal and 50 wide.
        For i = 1 To LineCount
            If CadData(i, 8) = MMKai Then

                If CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500 Then

                    moji2 = ""
                    If Val(CadData(i, 5)) = 0 Then
                        moji2 = CadData(i, 5)
                    End If
                    If moji2 <> "Bal" Then
                        ' The previous pen is released before it is replaced.
                        pen01.Dispose()
                        pen01 = New Pen(ColorTranslator.FromOle(RGB(0, 128, 128)))
                        pen01.Width = 50
                        pen01.DashStyle = Drawing2D.DashStyle.Solid
                        'ここが各頂点からの描画になっている
                        'G006対応で下記変更
                        For j = 1 To 4
                            pdat(j) = Int(Val(CadData(i, j)))
                        Next
                        g.DrawLine(pen01, pdat(1), pdat(2), pdat(3), pdat(4))
                    End If
                End If
            End If
        Next

        ' Teal is used for every current-floor room name below.
        strBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 128, 128)))

        ' This mirrors the lower-floor type-2 pass with the test reversed. The scan stops at the
        ' first "Bal" edge, and the text is the fourth edge's own name from column 5.
        If Kaku4Count > 0 Then
            For k = 1 To Kaku4Count
                '部屋名表示
                j = 0

                For i = 1 To LineCount

                    If CadData(i, 9) = k And _
                       CadData(i, 8) = MMKai And _
                       CadData(i, 0) = 2 And _
                       CadData(i, 11) = 0 Then

                        moji2 = ""
                        If Val(CadData(i, 5)) = 0 Then
                            moji2 = CadData(i, 5)
                        End If

                        ' A "Bal" first edge ends the room's scan, so "Bal" rooms on this floor
                        ' get no teal label.
                        If moji2 <> "Bal" Then
                            j = j + 1

                            'ある地点から時計周りで座標をとらえて部屋名表示位置を決定している

                            If j = 1 Then
                                If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                    wxx1 = Val(CadData(i, 1))
                                    wxx2 = Val(CadData(i, 3))
                                Else
                                    wxx2 = Val(CadData(i, 1))
                                    wxx1 = Val(CadData(i, 3))
                                End If
                                If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                    wyy1 = Val(CadData(i, 2))
                                    wyy2 = Val(CadData(i, 4))
                                Else
                                    wyy2 = Val(CadData(i, 2))
                                    wyy1 = Val(CadData(i, 4))
                                End If
                            ElseIf j = 2 Or j = 3 Or j = 4 Then
                                If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                    If wxx1 > Val(CadData(i, 1)) Then
                                        wxx1 = Val(CadData(i, 1))
                                    End If
                                    If wxx2 < Val(CadData(i, 3)) Then
                                        wxx2 = Val(CadData(i, 3))
                                    End If
                                Else
                                    If wxx1 > Val(CadData(i, 3)) Then
                                        wxx1 = Val(CadData(i, 3))
                                    End If
                                    If wxx2 < Val(CadData(i, 1)) Then
                                        wxx2 = Val(CadData(i, 1))
                                    End If
                                End If
                                If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                    If wyy1 > Val(CadData(i, 2)) Then
                                        wyy1 = Val(CadData(i, 2))
                                    End If
                                    If wyy2 < Val(CadData(i, 4)) Then
                                        wyy2 = Val(CadData(i, 4))
                                    End If
                                Else
                                    If wyy1 > Val(CadData(i, 4)) Then
                                        wyy1 = Val(CadData(i, 4))
                                    End If
                                    If wyy2 < Val(CadData(i, 2)) Then
                                        wyy2 = Val(CadData(i, 2))
                                    End If
                                End If
                                If j = 4 Then
                                    ' SitumeiHyoji is class-level and takes column 14 of the
                                    ' fourth edge; a value of 1 hides this room's name.
                                    moji = CadData(i, 5)
                                    SitumeiHyoji = CadData(i, 14)
                                    If 部屋名表示ToolStripMenuItem.Checked = False Then
                                        Exit For
                                    End If
                                    ' A name of "0" draws no label, as in the three passes below.
                                    If SitumeiHyoji = 1 Then Exit For
                                    If moji = "0" Then Exit For
                                    g.ScaleTransform(1.0, -1.0)
                                    pdat(1) = CInt(Int((Val(wxx1) + Val(wxx2)) / 2))
                                    pdat(2) = CInt(Int((Val(wyy1) + Val(wyy2)) / 2))
                                    Dim stextSize As SizeF = g.MeasureString(moji, fnt, 3000, textFormat)
                                    Dim stextXpos As Single = pdat(1) - Math.Round(stextSize.Width / 2, 0)
                                    Dim stextYpos As Single = -pdat(2) - Math.Round(stextSize.Height / 2, 0)
                                    g.DrawString(moji, fnt, strBrush, stextXpos, stextYpos)
                                    g.ScaleTransform(1.0, -1.0)
                                    Exit For
                                End If
                            End If
                        Else
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
        ' The current-floor counterpart of the diagonal-midpoint pass, labelled with the room's
        ' own name.
        If Kaku4Count > 0 Then
            For k = 1 To Kaku4Count
                '部屋名表示
                j = 0

                For i = 1 To LineCount

                    If CadData(i, 9) = k And _
                       CadData(i, 8) = MMKai And _
                       CadData(i, 0) = 2 And _
                       CadData(i, 11) <> 0 Then

                        moji2 = ""
                        If Val(CadData(i, 5)) = 0 Then
                            moji2 = CadData(i, 5)
                        End If

                        If moji2 <> "Bal" Then
                            j = j + 1

                            'ある地点から時計周りで座標をとらえて部屋名表示位置を決定している

                            If j = 1 Then
                                YukaZahyo(0, 0) = CadData(i, 1)
                                YukaZahyo(0, 1) = CadData(i, 2)
                            ElseIf j = 2 Then
                                YukaZahyo(1, 0) = CadData(i, 1)
                                YukaZahyo(1, 1) = CadData(i, 2)
                            ElseIf j = 3 Then
                                YukaZahyo(2, 0) = CadData(i, 1)
                                YukaZahyo(2, 1) = CadData(i, 2)
                            Else
                                If j = 4 Then
                                    YukaZahyo(3, 0) = CadData(i, 1)
                                    YukaZahyo(3, 1) = CadData(i, 2)
                                End If
                                moji = CadData(i, 5)
                                ' Column 14 of the fourth edge controls hiding, through the shared
                                ' SitumeiHyoji.
                                SitumeiHyoji = CadData(i, 14)
                                If 部屋名表示ToolStripMenuItem.Checked = False Then
                                    Exit For
                                End If
                                If SitumeiHyoji = 1 Then Exit For
                                If moji = "0" Then Exit For
                                g.ScaleTransform(1.0, -1.0)
                                ' The label sits at the midpoint of the first and third start
                                ' points, as in the lower-floor pass.
                                pdat(1) = CInt(Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2))
                                pdat(2) = CInt(Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2))
                                Dim stextSize As SizeF = g.MeasureString(moji, fnt, 3000, textFormat)
                                Dim stextXpos As Single = pdat(1) - Math.Round(stextSize.Width / 2, 0)
                                Dim stextYpos As Single = -pdat(2) - Math.Round(stextSize.Height / 2, 0)
                                g.DrawString(moji, fnt, strBrush, stextXpos, stextYpos)
                                g.ScaleTransform(1.0, -1.0)
                                Exit For
                            End If
                        Else
                            Exit For
                        End If

                    End If
                Next
            Next
        End If

        ' Current-floor type-5 rooms are labelled at the centroid of three start points, with the
        ' name from the third edge.
        If Kaku3Count > 0 Then
            For k = 1 To Kaku3Count
                '部屋名表示
                j = 0

                For i = 1 To LineCount

                    If CadData(i, 9) = k And _
                       CadData(i, 8) = MMKai And _
                       CadData(i, 0) = 5 Then

                        moji2 = ""
                        If Val(CadData(i, 5)) = 0 Then
                            moji2 = CadData(i, 5)
                        End If

                        If moji2 <> "Bal" Then
                            j = j + 1

                            If j = 1 Then
                                aaaX(0) = CadData(i, 1)
                                aaaY(0) = CadData(i, 2)
                                aaaX(3) = CadData(i, 1)
                                aaaY(3) = CadData(i, 2)
                            ElseIf j = 2 Then
                                aaaX(1) = CadData(i, 1)
                                aaaY(1) = CadData(i, 2)
                            Else
                                If j = 3 Then
                                    aaaX(2) = CadData(i, 1)
                                    aaaY(2) = CadData(i, 2)
                                End If
                                moji = CadData(i, 5)
                                SitumeiHyoji = CadData(i, 14)
                                If 部屋名表示ToolStripMenuItem.Checked = False Then
                                    Exit For
                                End If
                                If SitumeiHyoji = 1 Then Exit For
                                If moji = "0" Then Exit For
                                g.ScaleTransform(1.0, -1.0)
                                ' Integer division after Int: start points summing to x = 9001
                                ' give pdat(1) = Int(3000.33) = 3000.
                                pdat(1) = CInt(Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3))
                                pdat(2) = CInt(Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3))
                                Dim stextSize As SizeF = g.MeasureString(moji, fnt, 3000, textFormat)
                                Dim stextXpos As Single = pdat(1) - Math.Round(stextSize.Width / 2, 0)
                                Dim stextYpos As Single = -pdat(2) - Math.Round(stextSize.Height / 2, 0)
                                g.DrawString(moji, fnt, strBrush, stextXpos, stextYpos)
                                g.ScaleTransform(1.0, -1.0)
                                Exit For
                            End If
                        Else
                            Exit For
                        End If
                    End If
                Next

            Next
        End If


        ' For type-500 rooms the first matching row gives the name, the hide flag and the label
        ' point. j is reset but not used.
        If TakakuYukaCount > 0 Then
            For k = 1 To TakakuYukaCount
                '部屋名表示
                j = 0

                For i = 1 To LineCount

                    If CadData(i, 9) = k And _
                       CadData(i, 8) = MMKai And _
                       CadData(i, 0) = 500 Then

                        moji2 = ""
                        If Val(CadData(i, 5)) = 0 Then
                            moji2 = CadData(i, 5)
                        End If

                        If moji2 <> "Bal" Then
                            moji = CadData(i, 5)
                            SitumeiHyoji = CadData(i, 14)
                            buf1(0) = CadData(i, 12)
                            buf1(1) = CadData(i, 13)
                            If 部屋名表示ToolStripMenuItem.Checked = False Then
                                Exit For
                            End If
                            If SitumeiHyoji = 1 Then Exit For
                            If moji = "0" Then Exit For
                            g.ScaleTransform(1.0, -1.0)
                            Dim stextSize As SizeF = g.MeasureString(moji, fnt, 3000, textFormat)
                            ' The label point (columns 12, 13) becomes the text centre, less half
                            ' the measured width and height.
                            Dim stextXpos As Single = buf1(0) - Math.Round(stextSize.Width / 2, 0)
                            Dim stextYpos As Single = (-buf1(1)) - Math.Round(stextSize.Height / 2, 0)
                            g.DrawString(moji, fnt, strBrush, stextXpos, stextYpos)
                            g.ScaleTransform(1.0, -1.0)
                            Exit For
                        Else
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

        ' Mode 1 overlays MensekiData segments on the current floor. With no rows the method
        ' simply ends, since nothing else follows this block.
        If INSATUNO = 1 Then

            If MensekiCount = 0 Then
                Exit Sub
            End If

            ' The three loops run in a fixed order: types 2 and 3, then type 4, then type 1. Where
            ' segments overlap, later types are drawn over earlier ones.
            For i = 0 To MensekiCount - 1
                If Val(MensekiData(i, 0)) = MMKai Then
                    'G005対応で下記追加
                    If Val(MensekiData(i, 7)) = 2 Then
                        pen01 = New Pen(ColorTranslator.FromOle(RGB(153, 51, 204)))
                    ElseIf Val(MensekiData(i, 7)) = 3 Then
                        pen01 = New Pen(ColorTranslator.FromOle(RGB(204, 153, 102)))
                    Else
                        ' Any type other than 2 or 3 jumps to Tugi0 and skips the draw in this
                        ' loop.
                        GoTo Tugi0
                    End If
                    pen01.Width = 120
                    ' Start x, y come from columns 1 and 2, and end x, y from columns 4 and 5;
                    ' column 3 isn't read.
                    pdat(1) = CInt(Int(Val(MensekiData(i, 1))))
                    pdat(2) = CInt(Int(Val(MensekiData(i, 2))))
                    pdat(3) = CInt(Int(Val(MensekiData(i, 4))))
                    pdat(4) = CInt(Int(Val(MensekiData(i, 5))))
                    g.DrawLine(pen01, pdat(1), pdat(2), pdat(3), pdat(4))
Tugi0:
                End If
            Next
            For i = 0 To MensekiCount - 1
                If Val(MensekiData(i, 0)) = MMKai Then
                    If Val(MensekiData(i, 7)) = 4 Then
                        pen01 = New Pen(ColorTranslator.FromOle(RGB(0, 128, 0)))
                        pen01.Width = 120
                        pdat(1) = CInt(Int(Val(MensekiData(i, 1))))
                        pdat(2) = CInt(Int(Val(MensekiData(i, 2))))
                        pdat(3) = CInt(Int(Val(MensekiData(i, 4))))
                        pdat(4) = CInt(Int(Val(MensekiData(i, 5))))
                        g.DrawLine(pen01, pdat(1), pdat(2), pdat(3), pdat(4))
                    End If
                End If

            Next
            For i = 0 To MensekiCount - 1
                If Val(MensekiData(i, 0)) = MMKai Then
                    If Val(MensekiData(i, 7)) = 1 Then
                        pen01 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                        pen01.Width = 120
                        pdat(1) = CInt(Int(Val(MensekiData(i, 1))))
                        pdat(2) = CInt(Int(Val(MensekiData(i, 2))))
                        pdat(3) = CInt(Int(Val(MensekiData(i, 4))))
                        pdat(4) = CInt(Int(Val(MensekiData(i, 5))))
                        g.DrawLine(pen01, pdat(1), pdat(2), pdat(3), pdat(4))
                    End If
                End If
            Next


        ElseIf INSATUNO = 2 Then

            ' Mode 2 overlays KabetyoData segments, using the same column layout as MensekiData.
            If KabetyoCount = 0 Then
                Exit Sub
            End If

            ' Type 2 is drawn first and type 1 second, so type-1 segments stay visible where the
            ' two overlap.
            For i = 0 To KabetyoCount - 1
                If Val(KabetyoData(i, 0)) = MMKai Then
                    If Val(KabetyoData(i, 7)) = 2 Then
                        pen01 = New Pen(ColorTranslator.FromOle(RGB(153, 51, 204)))
                        pen01.Width = 120
                        pdat(1) = CInt(Int(Val(KabetyoData(i, 1))))
                        pdat(2) = CInt(Int(Val(KabetyoData(i, 2))))
                        pdat(3) = CInt(Int(Val(KabetyoData(i, 4))))
                        pdat(4) = CInt(Int(Val(KabetyoData(i, 5))))
                        g.DrawLine(pen01, pdat(1), pdat(2), pdat(3), pdat(4))
                    End If
                End If
            Next
            For i = 0 To KabetyoCount - 1
                If Val(KabetyoData(i, 0)) = MMKai Then
                    If Val(KabetyoData(i, 7)) = 1 Then
                        pen01 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                        pen01.Width = 120
                        pdat(1) = CInt(Int(Val(KabetyoData(i, 1))))
                        pdat(2) = CInt(Int(Val(KabetyoData(i, 2))))
                        pdat(3) = CInt(Int(Val(KabetyoData(i, 4))))
                        pdat(4) = CInt(Int(Val(KabetyoData(i, 5))))
                        g.DrawLine(pen01, pdat(1), pdat(2), pdat(3), pdat(4))
                    End If
                End If
            Next

            ' Numeric segment labels appear only for the first floor and only when the checkbox is
            ' ticked.
            If Check布基礎概算.Checked = True And MMKai = 1 Then

                strBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))

                ' The font is larger than for room names: GridBairitu 1 gives 1000 / 2 = 500.
                fontsize = 1000 / (1 + GridBairitu)

                If (InsatuFont = "ＭＳ ゴシック") Then
                    fnt = New Font("ＭＳ Ｐゴシック", fontsize, FontStyle.Regular)
                Else
                    fnt = New Font("ＭＳ Ｐ明朝", fontsize, FontStyle.Regular)
                End If

                ' One flip wraps the whole loop and is undone after it. Each branch restores its
                ' own translate and rotate, so the transform is unchanged at the final
                ' ScaleTransform.
                g.ScaleTransform(1.0, -1.0)
                For i = 0 To KabetyoCount - 1
                    ' Rows for floor 1 are labelled whatever their type in column 7.
                    If KabetyoData(i, 0) = 1 Then
                        '基礎ライン数字
                        If KabetyoData(i, 2) = KabetyoData(i, 5) Then
                            ' Val then string conversion normalises the number text, so "0450"
                            ' becomes "450".
                            moji3 = Val(KabetyoData(i, 6))
                            Dim stextSize As SizeF = g.MeasureString(moji3, fnt, 1000, textFormat)
                            Dim stextXpos As Single = ((Val(KabetyoData(i, 1)) + Val(KabetyoData(i, 4))) / 2) - (stextSize.Width / 2)
                            Dim stextYpos As Single = (-Val(KabetyoData(i, 2))) - 50 - stextSize.Height
                            g.DrawString(moji3, fnt, strBrush, stextXpos, stextYpos)

                        ElseIf KabetyoData(i, 1) = KabetyoData(i, 4) Then
                            moji3 = Val(KabetyoData(i, 6))
                            Dim stextSize As SizeF = g.MeasureString(moji3, fnt, 1000, textFormat)
                            Dim stextXpos As Single = Val(KabetyoData(i, 1))
                            Dim stextYpos As Single = -(Val(KabetyoData(i, 2)) + Val(KabetyoData(i, 5))) / 2
                            g.TranslateTransform(stextXpos, stextYpos)
                            g.RotateTransform(-90)
                            g.DrawString(moji3, fnt, strBrush, -stextSize.Width / 2, -stextSize.Height - 50)
                            g.RotateTransform(90)
                            g.TranslateTransform(-stextXpos, -stextYpos)

                        Else
                            ' Sloped segment: dy / dx gives the slope, and Atan turns it into
                            ' radians in the range -π/2 to π/2. Vertical segments took the branch
                            ' above.
                            KabeBuf = (Val(KabetyoData(i, 5)) - Val(KabetyoData(i, 2))) / (Val(KabetyoData(i, 4)) - Val(KabetyoData(i, 1)))
                            KabeBuf = Atan(KabeBuf)
                            ' Radians become degrees truncated to one decimal: a slope of 1 gives
                            ' π/4, then 450 after Fix, then 45.0.
                            KakudoBuf = Fix((KabeBuf * 1800) / Math.PI) / 10 '角度の整数化
                            ' Angles strictly between -90 and -45 move up by 180, so -60 becomes
                            ' 120; exactly -45 is left unchanged.
                            If KakudoBuf < -45 And KakudoBuf > -90 Then KakudoBuf = 180 + KakudoBuf
                            moji3 = Val(KabetyoData(i, 6))
                            Dim stextSize As SizeF = g.MeasureString(moji3, fnt, 1000, textFormat)
                            Dim stextXpos As Single = (Val(KabetyoData(i, 1)) + Val(KabetyoData(i, 4))) / 2
                            Dim stextYpos As Single = -(Val(KabetyoData(i, 2)) + Val(KabetyoData(i, 5))) / 2

                            g.TranslateTransform(stextXpos, stextYpos)
                            ' The angle is negated because the y flip reverses the direction of
                            ' rotation relative to the world axes.
                            g.RotateTransform(-KakudoBuf)
                            g.DrawString(moji3, fnt, strBrush, -stextSize.Width / 2, -stextSize.Height - 50)
                            g.RotateTransform(KakudoBuf)
                            g.TranslateTransform(-stextXpos, -stextYpos)
                        End If
                    End If
                Next

                ' This second flip cancels the one set before the loop.
                g.ScaleTransform(1.0, -1.0)

            End If

        End If

    End Sub

End Class
