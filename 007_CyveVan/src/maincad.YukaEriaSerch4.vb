' Hit-tests the point (WX, WY) against the four-cornered areas stored in CadData for the current
' floor Kaisu, and on a hit selects and redraws that area. Areas are tried from number Kaku4Count
' down to 1. For each area its corner rows are gathered, a horizontal line through WY is
' intersected with the four edges, and the point counts as inside when WX falls strictly between
' the two crossings. The first hit sets selection state shared with other form methods
' (SentakuKaku4Count, SentakuZumiChk, wxx1 to wyy2, ItijiDataCount), may move the area's rows out
' of CadData into ItijiData, and paints a highlight and label on g. With no hit the selection
' counters are reset to zero, and the GDI objects created at the start are disposed on both paths.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    '入力四角内に再入力(半辺率)
    '四角形内に複数の四角形がある場合の処理(半辺率)
    Private Sub YukaEriaSerch4()
        ' Counts the matching corner rows of the current area. Rows 1 to 4 fill corners 0 to 3,
        ' and the inside test runs from the fourth row on.
        Dim DataChkFlg As Integer
        ' Serves both as a found flag for the area-1 fallback and as the next free row index in
        ' ItijiData.
        Dim DataChkFlg2 As Integer
        Dim Posi, Posj, Posc, Posr, Posr1 As Integer
        Dim Line1Av, Line2Av, Line1Bv, Line2Bv, Line1Dv, Line2Dv As Double
        Dim Ckpos As Double
        ' LineFigure and ObjFigure hold the X and Y of at most two edge crossings. The test
        ' decides as soon as the second crossing is stored, so two slots are enough.
        Dim LineFigure(1) As Double
        Dim ObjFigure(1) As Double
        Dim YukaObj As Object
        Dim SentakuHeya As Object
        Dim CounterPointMax As Integer
        Dim Line1_1X As Double = 0
        Dim Line1_1Y As Double = 0
        Dim Line1_2X As Double = 0
        Dim Line1_2Y As Double = 0
        Dim Line2_1X As Double = 0
        Dim Line2_1Y As Double = 0
        Dim Line2_2X As Double = 0
        Dim Line2_2Y As Double = 0
        '小数点以下　0.000001以下は”0"とする
        Dim DifferenceLimit As Double = 0.000001
        ' Slots 0 to 3 are the corners in row order. Slot 4 repeats corner 0, so edge Posc runs
        ' from slot Posc to Posc+1 and the quad closes. Slot 5 takes the crossing currently being
        ' tested.
        Dim UpdIntersectionX(5), UpdIntersectionY(5) As Single
        Dim TextFont As Font
        Dim KaisekFontSize As Integer
        Dim TextStringFormat As System.Drawing.StringFormat
        Dim StPosArray() As Point                '四角形作成用
        Dim SitumeiSize As SizeF        '空間プラットサイズ
        Dim TextWitdth, TextHight As Single     '空間プラットフォームの巾、高さ
        Dim penPoligon As System.Drawing.Pen
        Dim panelColor As System.Drawing.SolidBrush
        '見つけた交点
        Dim kpos(), kpos1() As Integer
        Dim LineStart1, LineEnd1, LineStart2, LineEnd2 As Double
        Dim 太陽Ｐkugiri As Integer

        '新床部屋名表示  97.6.25
        '部屋名表示用
        KaisekFontSize = 250
        ' Above a scaleFactor of 0.04 the label size shrinks in inverse proportion to it. For
        ' example, scaleFactor 0.08 gives Fix(250*0.04/0.08) = 125, while 0.04 or below keeps 250.
        If scaleFactor > 0.04 Then
            KaisekFontSize = Fix(KaisekFontSize * 0.04 / scaleFactor)
        End If
        TextFont = New Font("ＭＳ ゴシック", KaisekFontSize, FontStyle.Regular)
        TextStringFormat = New System.Drawing.StringFormat
        StPosArray = New Point() {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}

        ' The pen and brush are created here so that the disposals at the end always have objects,
        ' even when no area is hit.
        penPoligon = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
        'コード表現色とする
        panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))

        ReDim kpos(4)
        ReDim kpos1(4)

        Line1_1X = 0.0
        Line1_2X = 0.0
        Line1_1Y = 0.0
        Line1_2Y = 0.0

        ' YukaObj stays 0 until a fourth corner row supplies the data type. With 0, the drawing
        ' Select below draws nothing.
        YukaObj = 0 'データー種類初期化
        SentakuZumiChk = False 'ドラッグスタート初期化
        ' With no lines or no areas the search is skipped, and control falls through to the resets
        ' below.
        If LineCount > 0 And Kaku4Count > 0 Then
            ' Areas are tried from the highest number down, and the first hit ends the search.
            ' When areas overlap or nest, the higher-numbered one is therefore chosen.
            For Posi = Kaku4Count To 1 Step -1
                DataChkFlg = 0
                For Posj = 1 To LineCount
                    ' A row belongs to area Posi when column 9 equals Posi, column 8 equals the
                    ' floor Kaisu, column 11 is nonzero, and its type in column 0 matches the work
                    ' mode. Mode 0 takes type 2, mode 10 takes type 21, and mode 6 takes type 10.
                    If Val(CadData(Posj, 9)) = Posi And Val(CadData(Posj, 8)) = Kaisu And (WorkSentakuSyile = 0 And Val(CadData(Posj, 0)) = 2 Or WorkSentakuSyile = 10 And Val(CadData(Posj, 0)) = 21 Or WorkSentakuSyile = 6 And Val(CadData(Posj, 0)) = 10) And Val(CadData(Posj, 11)) <> 0 Then
                        ' In mode 6 the radio buttons filter by column 15. With 小屋裏 checked, a row
                        ' flagged 1 stops the scan; with 太陽Ｐ checked, a row flagged 0 does. The
                        ' Exit For leaves the row scan, so the whole area goes untested and the
                        ' next lower number is tried.
                        If WorkSentakuSyile = 6 Then
                            '屋根伏図
                            If Radio小屋裏.Checked = True Then
                                If Val(CadData(Posj, 15)) = 1 Then Exit For
                            ElseIf Radio太陽Ｐ.Checked = True Then
                                If Val(CadData(Posj, 15)) = 0 Then Exit For
                            End If
                        End If
                        DataChkFlg = DataChkFlg + 1
                        If DataChkFlg = 1 Then
                            ' Corner 0 is also copied into slot 4 so the edge loop closes.
                            UpdIntersectionX(0) = Val(CadData(Posj, 1))
                            UpdIntersectionY(0) = Val(CadData(Posj, 2))
                            UpdIntersectionX(4) = Val(CadData(Posj, 1))
                            UpdIntersectionY(4) = Val(CadData(Posj, 2))
                        ElseIf DataChkFlg = 2 Then
                            UpdIntersectionX(1) = Val(CadData(Posj, 1))
                            UpdIntersectionY(1) = Val(CadData(Posj, 2))
                        ElseIf DataChkFlg = 3 Then
                            UpdIntersectionX(2) = Val(CadData(Posj, 1))
                            UpdIntersectionY(2) = Val(CadData(Posj, 2))
                        Else
                            If DataChkFlg = 4 Then
                                UpdIntersectionX(3) = Val(CadData(Posj, 1))
                                UpdIntersectionY(3) = Val(CadData(Posj, 2))
                            End If
                            ' From the fourth matching row on, the label text and data type are
                            ' taken from that row. Type 10 stores its value formatted with three
                            ' decimals (2.5 becomes "2.500") and keeps column 15 as the 太陽Ｐ flag.
                            If CadData(Posj, 0) = 2 Then
                                Situmei = CadData(Posj, 5)
                                YukaObj = 2
                            End If
                            If CadData(Posj, 0) = 10 Then
                                Situmei = Format(CadData(Posj, 5), "0.000")
                                太陽Ｐkugiri = Val(CadData(Posj, 15))
                                YukaObj = 10
                            End If
                            If CadData(Posj, 0) = 21 Then
                                Situmei = CadData(Posj, 5)
                                YukaObj = 21
                            End If
                            ' A value of 1 in column 14 later suppresses the label. Column 15 is
                            ' kept as the floor attribute.
                            SitumeiHyoji = CadData(Posj, 14)
                            YukaZokuSei = CadData(Posj, 15)
                            ' The test line is horizontal at the click height WY and spans X from
                            ' -100000 to 100000.
                            Line1_1X = -100000.0
                            Line1_1Y = WY
                            Line1_2X = 100000.0
                            Line1_2Y = WY
                            ' Each line is turned into A*x + B*y + D = 0, with A = -(y2-y1), B =
                            ' x2-x1 and D = x1*y2 - x2*y1. For the horizontal test line, A is 0, B
                            ' is 200000 and D is -200000*WY.
                            LineStart1 = Line1_2X - Line1_1X
                            LineEnd1 = Line1_2Y - Line1_1Y
                            Line1Av = -LineEnd1
                            Line1Bv = LineStart1
                            Line1Dv = Line1_1X * Line1_2Y - Line1_2X * Line1_1Y
                            CounterPointMax = 0
                            ' Edges 0-1, 1-2, 2-3 and 3-4 (back to corner 0) are each intersected
                            ' with the test line. CounterPointMax counts the crossings found so
                            ' far for this area.
                            For Posc = 0 To 4 - 1
                                Line2_1X = UpdIntersectionX(Posc)
                                Line2_1Y = UpdIntersectionY(Posc)
                                Line2_2X = UpdIntersectionX(Posc + 1)
                                Line2_2Y = UpdIntersectionY(Posc + 1)
                                LineStart2 = Line2_2X - Line2_1X
                                LineEnd2 = Line2_2Y - Line2_1Y
                                Line2Av = -LineEnd2
                                Line2Bv = LineStart2
                                Line2Dv = Line2_1X * Line2_2Y - Line2_2X * Line2_1Y
                                ' Ckpos is the determinant A1*B2 - A2*B1. Since A1 is 0, it equals
                                ' 200000*(y2-y1), so it is near zero only for a horizontal edge,
                                ' which runs parallel to the test line and yields no crossing.
                                Ckpos = Line1Av * Line2Bv - Line2Av * Line1Bv
                                If Abs(Ckpos) < DifferenceLimit Then
                                    '傾きが一緒又は、片方の傾きが無限大の場合は前の処理に任せる
                                    '教科書P28に記載
                                Else
                                    ' Cramer's rule gives the crossing, truncated toward zero to
                                    ' one decimal. Example: edge (0,0)-(0,100) with WY=50 gives
                                    ' A2=-100, B2=0, D2=0 and Ckpos=20000000, so X=0 and
                                    ' Y=(-100*-10000000)/20000000=50.
                                    UpdIntersectionX(5) = Fix((Line1Bv * Line2Dv - Line2Bv * Line1Dv) / Ckpos * 10) / 10
                                    UpdIntersectionY(5) = Fix((Line2Av * Line1Dv - Line1Av * Line2Dv) / Ckpos * 10) / 10
                                    ' The crossing must lie on the edge segment, not just on its
                                    ' infinite line. A vertical edge is checked on its Y range,
                                    ' with the lower end included and the upper end excluded.
                                    If UpdIntersectionX(Posc) = UpdIntersectionX(Posc + 1) Then
                                        If UpdIntersectionY(Posc) <= UpdIntersectionY(Posc + 1) And UpdIntersectionY(Posc) <= UpdIntersectionY(5) And UpdIntersectionY(5) < UpdIntersectionY(Posc + 1) Then
                                        ElseIf UpdIntersectionY(Posc) > UpdIntersectionY(Posc + 1) And UpdIntersectionY(Posc) > UpdIntersectionY(5) And UpdIntersectionY(5) >= UpdIntersectionY(Posc + 1) Then
                                        Else
                                            '2線分は交差していない
                                            GoTo Line2ChkEndPoint3
                                        End If
                                    Else
                                        ' Any other edge is checked on its X range with both ends
                                        ' included. For example, an edge from X 0 to X 100 accepts
                                        ' crossings at exactly 0 and 100.
                                        If UpdIntersectionX(Posc) <= UpdIntersectionX(Posc + 1) And UpdIntersectionX(Posc) <= UpdIntersectionX(5) And UpdIntersectionX(5) <= UpdIntersectionX(Posc + 1) Then
                                        ElseIf UpdIntersectionX(Posc) > UpdIntersectionX(Posc + 1) And UpdIntersectionX(Posc) >= UpdIntersectionX(5) And UpdIntersectionX(5) >= UpdIntersectionX(Posc + 1) Then
                                        Else
                                            GoTo Line2ChkEndPoint3
                                        End If
                                    End If
                                    ' An edge holds its lower end and not its upper one, so a
                                    ' corner level with WY is crossed once where the edges pass
                                    ' it, and not at all where both rise or fall from it.
                                    If UpdIntersectionY(Posc) <= UpdIntersectionY(Posc + 1) And UpdIntersectionY(Posc) <= UpdIntersectionY(5) And UpdIntersectionY(5) < UpdIntersectionY(Posc + 1) Then
                                    ElseIf UpdIntersectionY(Posc) > UpdIntersectionY(Posc + 1) And UpdIntersectionY(Posc) > UpdIntersectionY(5) And UpdIntersectionY(5) >= UpdIntersectionY(Posc + 1) Then
                                    Else
                                        '2線分は交差していない
                                        GoTo Line2ChkEndPoint3
                                    End If
                                    '2線分は交差している
                                    LineFigure(CounterPointMax) = UpdIntersectionX(5)
                                    ' Crossings are stored in edge order. ObjFigure keeps their Y
                                    ' values, but only the X values in LineFigure are tested
                                    ' below.
                                    ObjFigure(CounterPointMax) = UpdIntersectionY(5)
                                    CounterPointMax = CounterPointMax + 1
                                    ' The decision waits for the second crossing, so an area whose
                                    ' edges give fewer than two crossings is never selected.
                                    If CounterPointMax = 2 Then
                                        ' The point is inside only when WX lies strictly between
                                        ' the two crossing X values, in either order. Crossings at
                                        ' 0 and 2000 accept WX=500 but not WX=0 or WX=2500.
                                        If LineFigure(0) <= LineFigure(1) And LineFigure(0) < WX And WX < LineFigure(1) Then
                                            '処理なし
                                        ElseIf LineFigure(0) > LineFigure(1) And LineFigure(0) > WX And WX > LineFigure(1) Then
                                            '処理なし
                                        Else
                                            ' When two crossings do not bracket WX, this area is a
                                            ' miss. The jump goes straight to the next lower area
                                            ' number without testing the remaining edges.
                                            GoTo Line1ChkEnd
                                        End If
                                        ' Mode 6 only records the hit area number. Other modes
                                        ' also lift that area's rows out of CadData.
                                        If WorkStyle = 6 Then
                                            SentakuKaku4Count = Posi '選択された部屋
                                            ' For area 1, the floor is searched for any row of
                                            ' area 1 with type 2, 21 or 10, whatever the work
                                            ' mode. If none is found, the selection falls back to
                                            ' the highest area number, Kaku4Count.
                                            If SentakuKaku4Count = 1 Then
                                                DataChkFlg2 = 0
                                                For Posr = 1 To LineCount
                                                    If Val(CadData(Posr, 9)) = 1 And Val(CadData(Posr, 8)) = Kaisu And (Val(CadData(Posr, 0)) = 2 Or Val(CadData(Posr, 0)) = 21 Or Val(CadData(Posr, 0)) = 10) And Val(CadData(Posr, 11)) <> 0 Then
                                                        DataChkFlg2 = 1
                                                    End If
                                                Next
                                                If DataChkFlg2 = 1 Then
                                                    SentakuKaku4Count = 1
                                                Else
                                                    SentakuKaku4Count = Kaku4Count
                                                End If
                                            End If
                                        Else
                                            ' Applies the same area-1 fallback as above, keeping
                                            ' the chosen number in SentakuHeya.
                                            SentakuHeya = Posi
                                            Select Case SentakuHeya
                                                Case 1
                                                    DataChkFlg2 = 0
                                                    For Posr = 1 To LineCount
                                                        If Val(CadData(Posr, 9)) = 1 And Val(CadData(Posr, 8)) = Kaisu And (Val(CadData(Posr, 0)) = 2 Or Val(CadData(Posr, 0)) = 21 Or Val(CadData(Posr, 0)) = 10) And Val(CadData(Posr, 11)) <> 0 Then
                                                            DataChkFlg2 = 1
                                                        End If
                                                    Next
                                                    If DataChkFlg2 = 1 Then
                                                        SentakuHeya = 1
                                                    Else
                                                        SentakuHeya = Kaku4Count
                                                    End If
                                            End Select
                                            ' Every row of the chosen area on this floor with type
                                            ' 2, 21 or 10 is copied, all 16 columns, into
                                            ' ItijiData from row 1 on. Its CadData row is then
                                            ' zeroed, so later scans of CadData no longer match
                                            ' it.
                                            DataChkFlg2 = 0
                                            For Posr = 1 To LineCount
                                                If Val(CadData(Posr, 9)) = SentakuHeya And Val(CadData(Posr, 8)) = Kaisu And (Val(CadData(Posr, 0)) = 2 Or Val(CadData(Posr, 0)) = 21 Or Val(CadData(Posr, 0)) = 10) And Val(CadData(Posr, 11)) <> 0 Then
                                                    DataChkFlg2 = DataChkFlg2 + 1
                                                    For Posr1 = 0 To 15
                                                        ItijiData(DataChkFlg2, Posr1) = CadData(Posr, Posr1)
                                                        CadData(Posr, Posr1) = 0
                                                    Next
                                                End If
                                            Next
                                        End If
                                        ' WorkStyle 1 outlines the four corners with the white
                                        ' stock pen. WorkStyle 4, 5 and 6 mark the area as
                                        ' selected and paint it highlighted according to its data
                                        ' type.
                                        If WorkStyle = 1 Then
                                            StPosArray = New Point() {New Point(UpdIntersectionX(0), UpdIntersectionY(0)), New Point(UpdIntersectionX(1), UpdIntersectionY(1)), New Point(UpdIntersectionX(2), UpdIntersectionY(2)), New Point(UpdIntersectionX(3), UpdIntersectionY(3))}
                                            g.DrawPolygon(System.Drawing.Pens.White, StPosArray)
                                        ElseIf WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Then
                                            ' Corners 0 and 2 are stored as the opposite ends of
                                            ' the area's diagonal.
                                            wxx1 = UpdIntersectionX(0)
                                            wyy1 = UpdIntersectionY(0)
                                            wxx2 = UpdIntersectionX(2)
                                            wyy2 = UpdIntersectionY(2)
                                            属性編集ToolStripMenuItem.Enabled = True
                                            ' SentakuZumiChk, reset to False at the start, now
                                            ' records that an area is selected, alongside enabling
                                            ' the attribute-edit menu item.
                                            SentakuZumiChk = True
                                            ' YukaObj picks the drawing. Type 2 and type 21 areas
                                            ' get a label only under conditions below, while type
                                            ' 10 areas always get one.
                                            Select Case YukaObj
                                                Case 2
                                                    StPosArray = New Point() {New Point(UpdIntersectionX(0), UpdIntersectionY(0)), New Point(UpdIntersectionX(1), UpdIntersectionY(1)), New Point(UpdIntersectionX(2), UpdIntersectionY(2)), New Point(UpdIntersectionX(3), UpdIntersectionY(3))}
                                                    If WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Then
                                                        ' The pen and brush from the start are disposed,
                                                        ' then replaced with a magenta pen and a pink fill.
                                                        ' The winding fill covers the whole quad before the
                                                        ' outline is drawn over it.
                                                        penPoligon.Dispose()
                                                        panelColor.Dispose()
                                                        penPoligon = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                                                        panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 204, 255)))
                                                        g.FillPolygon(panelColor, StPosArray, Drawing2D.FillMode.Winding)
                                                        g.DrawPolygon(penPoligon, StPosArray)
                                                        If 部屋名表示ToolStripMenuItem.Checked = True Then
                                                            ' The label is skipped when the row's column 14 is 1
                                                            ' or Heyamei is "0". Both checks come before the
                                                            ' flip, so the jump never leaves the transform
                                                            ' flipped.
                                                            If SitumeiHyoji = 1 Then GoTo Kaisekline
                                                            If Heyamei = "0" Then GoTo Kaisekline
                                                            ' Y is flipped so the text draws upright, which is
                                                            ' why the text Y below is negated. The second
                                                            ' ScaleTransform(1, -1) undoes the flip.
                                                            g.ScaleTransform(1, -1)
                                                            panelColor.Dispose()
                                                            panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                                                            ' In this branch the label size is measured with gM,
                                                            ' with wrapping at width 3000.
                                                            SitumeiSize = gM.MeasureString(Situmei, TextFont, 3000, TextStringFormat)    'プラットフォームサイズ取得
                                                            ' The label is centred on the midpoint of diagonal
                                                            ' corners 0 and 2. Corners (0,0) and (2000,1000)
                                                            ' with a 600 by 250 label give X = 1000-300 = 700
                                                            ' and Y = -500-125 = -625.
                                                            TextWitdth = (UpdIntersectionX(0) + UpdIntersectionX(2)) / 2 - SitumeiSize.Width / 2  '文字の中心座標 巾
                                                            TextHight = -((UpdIntersectionY(0) + UpdIntersectionY(2)) / 2) - (SitumeiSize.Height / 2)  '文字の中心座標 高さ
                                                            g.DrawString(Situmei, TextFont, panelColor, TextWitdth, TextHight)
                                                            g.ScaleTransform(1, -1)
                                                        End If
                                                    Else
                                                        If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                                                            If WorkSentakuSyile = 0 Then
                                                                If YukaZokuSei = 1 Then
                                                                    panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(215, 215, 255)))
                                                                ElseIf YukaZokuSei = 2 Then
                                                                    panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(235, 235, 235)))
                                                                Else
                                                                    panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
                                                                End If
                                                            ElseIf WorkSentakuSyile = 10 Then
                                                                panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 235)))
                                                            End If
                                                            g.FillPolygon(panelColor, StPosArray, Drawing2D.FillMode.Winding)
                                                        End If
                                                        penPoligon = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                        g.DrawPolygon(penPoligon, StPosArray)
                                                        If 部屋名表示ToolStripMenuItem.Checked = True Then
                                                            If SitumeiHyoji = 1 Then GoTo Kaisekline
                                                            If Heyamei = "0" Then GoTo Kaisekline
                                                            g.ScaleTransform(1, -1)
                                                            panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                            SitumeiSize = g.MeasureString(Situmei, TextFont, 3000, TextStringFormat)    'プラットフォームサイズ取得
                                                            TextWitdth = (UpdIntersectionX(0) + UpdIntersectionX(2)) / 2 - SitumeiSize.Width / 2  '文字の中心座標 巾
                                                            TextHight = -((UpdIntersectionY(0) + UpdIntersectionY(2)) / 2) - (SitumeiSize.Height / 2)  '文字の中心座標 高さ
                                                            g.DrawString(Situmei, TextFont, panelColor, TextWitdth, TextHight)
                                                            g.ScaleTransform(1, -1)
                                                        End If
                                                    End If
                                                ' Type 10 areas get the same highlight. Their label
                                                ' is drawn whatever the room-name menu setting is.
                                                Case 10
                                                    StPosArray = New Point() {New Point(UpdIntersectionX(0), UpdIntersectionY(0)), New Point(UpdIntersectionX(1), UpdIntersectionY(1)), New Point(UpdIntersectionX(2), UpdIntersectionY(2)), New Point(UpdIntersectionX(3), UpdIntersectionY(3))}
                                                    If WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Then
                                                        penPoligon.Dispose()
                                                        panelColor.Dispose()
                                                        penPoligon = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                                                        panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 204, 255)))
                                                        g.FillPolygon(panelColor, StPosArray, Drawing2D.FillMode.Winding)
                                                        g.DrawPolygon(penPoligon, StPosArray)
                                                    Else
                                                        If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                                                            If WorkSentakuSyile = 0 Then
                                                                If YukaZokuSei = 1 Then
                                                                    panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(215, 215, 255)))
                                                                ElseIf YukaZokuSei = 2 Then
                                                                    panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(235, 235, 235)))
                                                                Else
                                                                    panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
                                                                End If
                                                            ElseIf WorkSentakuSyile = 10 Then
                                                                panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 235)))
                                                            End If
                                                            g.FillPolygon(panelColor, StPosArray, Drawing2D.FillMode.Winding)
                                                        End If
                                                        penPoligon = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                        g.DrawPolygon(penPoligon, StPosArray)
                                                    End If
                                                    ' The flip and label for type 10 sit outside the
                                                    ' highlight test, so they run on every type 10 hit.
                                                    g.ScaleTransform(1, -1)
                                                    panelColor.Dispose()
                                                    panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                                                    ' With flag 1 the label is the fixed text 太陽光P.
                                                    ' Otherwise it is the formatted value with an h=
                                                    ' prefix, such as "h=2.500".
                                                    If 太陽Ｐkugiri = 1 Then
                                                        Situmei = "太陽光P"
                                                    Else
                                                        Situmei = "h=" & Situmei
                                                    End If
                                                    SitumeiSize = g.MeasureString(Situmei, TextFont, 3000, TextStringFormat)    'プラットフォームサイズ取得
                                                    TextWitdth = (UpdIntersectionX(0) + UpdIntersectionX(2)) / 2 - SitumeiSize.Width / 2  '文字の中心座標 巾
                                                    TextHight = -((UpdIntersectionY(0) + UpdIntersectionY(2)) / 2) - (SitumeiSize.Height / 2)  '文字の中心座標 高さ
                                                    g.DrawString(Situmei, TextFont, panelColor, TextWitdth, TextHight)
                                                    g.ScaleTransform(1, -1)
                                                ' Type 21 areas get the same highlight as types 2
                                                ' and 10.
                                                Case 21
                                                    StPosArray = New Point() {New Point(UpdIntersectionX(0), UpdIntersectionY(0)), New Point(UpdIntersectionX(1), UpdIntersectionY(1)), New Point(UpdIntersectionX(2), UpdIntersectionY(2)), New Point(UpdIntersectionX(3), UpdIntersectionY(3))}
                                                    If WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Then
                                                        penPoligon.Dispose()
                                                        panelColor.Dispose()
                                                        penPoligon = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                                                        panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 204, 255)))
                                                        g.FillPolygon(panelColor, StPosArray, Drawing2D.FillMode.Winding)
                                                        g.DrawPolygon(penPoligon, StPosArray)
                                                    Else
                                                        If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                                                            If WorkSentakuSyile = 0 Then
                                                                If YukaZokuSei = 1 Then
                                                                    panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(215, 215, 255)))
                                                                ElseIf YukaZokuSei = 2 Then
                                                                    panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(235, 235, 235)))
                                                                Else
                                                                    panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
                                                                End If
                                                            ElseIf WorkSentakuSyile = 10 Then
                                                                panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 235)))
                                                            End If
                                                            g.FillPolygon(panelColor, StPosArray, Drawing2D.FillMode.Winding)
                                                        End If
                                                        penPoligon = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                        g.DrawPolygon(penPoligon, StPosArray)
                                                    End If
                                                    If 部屋名表示ToolStripMenuItem.Checked = True Then
                                                        If SitumeiHyoji = 1 Then GoTo Kaisekline
                                                        ' Only the texts "1" and "Bal" produce a label,
                                                        ' always shown as Bal. Any other text shows nothing.
                                                        If Situmei = "1" Or Situmei = "Bal" Then
                                                            g.ScaleTransform(1, -1)
                                                            panelColor.Dispose()
                                                            panelColor = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                                                            Situmei = "Bal"
                                                            SitumeiSize = g.MeasureString(Situmei, TextFont, 3000, TextStringFormat)    'プラットフォームサイズ取得
                                                            TextWitdth = (UpdIntersectionX(0) + UpdIntersectionX(2)) / 2 - SitumeiSize.Width / 2  '文字の中心座標 巾
                                                            TextHight = -((UpdIntersectionY(0) + UpdIntersectionY(2)) / 2) - (SitumeiSize.Height / 2)  '文字の中心座標 高さ
                                                            g.DrawString(Situmei, TextFont, panelColor, TextWitdth, TextHight)
                                                            g.ScaleTransform(1, -1)
                                                        End If
                                                    End If
                                            End Select
                                        End If
' Every hit ends here, labelled or not. ItijiDataCount is set to 4, the corner count of one area,
' and the jump skips the miss resets below.
Kaisekline:
                                        ItijiDataCount = 4
                                        GoTo Line2ChkEndPoint2
                                    End If
                                End If
Line2ChkEndPoint3:
                            Next
                        End If
                    End If
                Next
' This is the jump target for a missed area; the loop continues with the next lower area number.
Line1ChkEnd:
            Next
        End If
        ' Reached only when no area was hit. The selected area number and the temp data count are
        ' cleared.
        SentakuKaku4Count = 0
        ItijiDataCount = 0
Line2ChkEndPoint2:
        ' Both the hit path and the miss path dispose the font, string format, pen and brush here.
        TextFont.Dispose()
        TextStringFormat.Dispose()
        penPoligon.Dispose()
        panelColor.Dispose()
    End Sub
End Class
