' Finds which line the mouse point WX, WY touches and then deletes or selects it. Straight and
' diagonal grid lines are handled, along with the "1/4床" guide lines that JusokuLine draws. Every
' search uses the same hit test: the line's cross product with the mouse offset must be within
' tolerance Gosa, and the mouse must lie strictly between the endpoints. A deletion zeroes the hit
' row and compacts the array, then redraws through GamenSaihyoji. JusokuSakujo and
' JusokuSakujo_Sub pass their data through the shared fields JLNumber and WorkLine, so JLNumber
' must be set before each call to the sub.
Option Explicit On
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.Logging

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region " 変数定義 "
    ''' <summary>
    ''' Category taken from column 9 of the hit guide row in JusokuSakujo; it is the second index
    ''' into TakakuMenseki and picks which wall-ratio slots are cleared.
    ''' </summary>
    Dim aaa As Object                   '壁量区分
    ''' <summary>
    ''' Only 21 and 22 are acted on: 21 means vertical guides placed between the MaxWidthX extents,
    ''' 22 means horizontal guides between the MaxWidthY extents.
    ''' </summary>
    Dim JusokuEria As Object            '自在床のエリア
    ''' <summary>
    ''' Lower quarter point between the two extents, set by JusokuLine whichever extent is larger.
    ''' </summary>
    Dim Jusoku1 As Object               '自在床の左上位置
    ''' <summary>
    ''' Upper quarter point, mirrored from the larger extent.
    ''' </summary>
    Dim jusoku2 As Object               '自在床の右下位置
#End Region


#Region "通り芯の削除"
    '通り芯の削除
    Private Sub ToriSinSakujo()
        ' Tries the diagonal lines first; a diagonal hit deletes that line and jumps past the
        ' straight-line search, so one call removes at most one line.
        Dim x1, y1, x2, y2, cc1, xa, ya As Double
        Dim s1, c1 As Double
        Dim i, j, k As Integer
        Dim naibu As Double
        ' One buffer serves both compactions: 30 columns cover SinData rows and the 10 columns
        ' used from NanameSinData.
        Dim WorkData(1000, 29) As Object
        Dim WorkX1, WorkY1 As Double
        Dim WorkR, WorkX As Double
        Dim MouseX, MouseY As Double
        x1 = 0
        y1 = 0
        x2 = 0
        y2 = 0

        Me.ToolStripStatusLabel1.Text = "　通り芯を削除します。"

        ' WorkLine = 0 means nothing hit; every later branch tests it to decide whether anything
        ' is deleted.
        WorkLine = 0 'マウスのトップ位置をクリアーします。
        ' c1 must exceed this small margin, so a point lying just at the tolerance distance, or a
        ' rounding-level result, is not a hit.
        cc1 = 0.000001 'キッチョウメンの為の誤差
        'マウス位置を記憶します
        MouseX = WX
        MouseY = WY
        'スナップ位置の誤差
        naibu = Gosa
        '通り芯数分ループして一番近い所を見つけます。

        If NanameSinCount <> 0 Then
            For i = 1 To NanameSinCount
                x1 = NanameSinData(i, 1)
                y1 = NanameSinData(i, 2)
                x2 = NanameSinData(i, 3)
                y2 = NanameSinData(i, 4)

                xa = x2 - x1
                ya = y2 - y1
                s1 = xa ^ 2 + ya ^ 2
                WorkX1 = MouseX - x1
                WorkY1 = MouseY - y1
                ' The cross product equals the perpendicular distance times the line length, so it
                ' can be compared with naibu without taking a square root.
                WorkR = xa * WorkY1 - ya * WorkX1
                WorkX = xa * WorkX1 + ya * WorkY1
                ' Squared form of distance < naibu. Example: line (0,0)-(10,0), mouse (5,0.5),
                ' naibu 1 gives s1 = 100, WorkR = 5 and c1 = 100 - 25 = 75, which counts as a hit.
                c1 = naibu ^ 2 * s1 - WorkR ^ 2
                If c1 > cc1 Then
                    ' The mouse X must lie strictly between x1 and x2 in either direction, so a
                    ' point at or beyond an endpoint is rejected.
                    If (x1 <= x2 And x1 < MouseX) And x2 > MouseX Then
                    ElseIf (x1 >= x2 And x1 > MouseX) And x2 < MouseX Then
                    Else
                        Continue For
                    End If

                    'Y
                    If (y1 <= y2 And y1 < MouseY) And y2 > MouseY Then
                    ElseIf (y1 >= y2 And y1 > MouseY) And y2 < MouseY Then
                    Else
                        Continue For
                    End If

                    '一番近い通り芯
                    WorkLine = i
                    ' The first line in array order that passes is taken, not necessarily the
                    ' closest one.
                    Exit For '一番近い通り芯が見つかればループを終了します
                End If
            Next i


            If WorkLine <> 0 Then
                ' Zeroing column 0 marks the row as unused, which the compaction below tests.
                For i = 0 To 9
                    NanameSinData(WorkLine, i) = 0
                Next i
                '配列番号を詰める

                j = 0
                ' Compaction example: with rows 1, 2, 3 and row 2 deleted, WorkData rows 1 and 2
                ' receive old rows 1 and 3, and j = 2.
                For i = 1 To NanameSinCount
                    If NanameSinData(i, 0) <> 0 Then
                        j = j + 1
                        For k = 0 To 9
                            WorkData(j, k) = NanameSinData(i, k)
                        Next k
                    End If
                Next i

                ' The table is cleared before the copy-back, so the old last row does not linger
                ' after the rows shift up.
                For i = 0 To 20
                    For k = 0 To 9
                        NanameSinData(i, k) = 0
                    Next k
                Next i
                If j <> 0 Then
                    For i = 1 To j
                        For k = 0 To 9
                            NanameSinData(i, k) = WorkData(i, k)
                        Next k
                    Next i
                End If
                'トータル数の減算

                NanameSinCount = j
                GamenSaihyoji()
                ' Skips the straight-line search so that only the diagonal line is removed.
                GoTo Exit_ToriSinSakujo1
            End If
        End If

' Reached by falling through when no diagonal lines exist or none was hit.
Exit_ToriSinSakujo:
        If SinCount = 0 Then Exit Sub
        For i = 1 To SinCount
            x1 = SinData(i, 1)
            y1 = SinData(i, 2)
            x2 = SinData(i, 3)
            y2 = SinData(i, 4)

            xa = x2 - x1
            ya = y2 - y1
            s1 = xa ^ 2 + ya ^ 2
            WorkX1 = MouseX - x1
            WorkY1 = MouseY - y1
            WorkR = xa * WorkY1 - ya * WorkX1
            WorkX = xa * WorkX1 + ya * WorkY1
            c1 = naibu ^ 2 * s1 - WorkR ^ 2


            ' Horizontal lines check only the X range and vertical lines only the Y range, because
            ' the other coordinate is fixed. Slanted lines must pass both.
            If c1 > cc1 Then
                '水平線
                If y1 = y2 Then
                    '左から右へ
                    If (x1 <= x2 And x1 < MouseX) And x2 > MouseX Then
                        '右から左へ
                    ElseIf (x1 >= x2 And x1 > MouseX) And x2 < MouseX Then
                        '対象線でない場合の処理
                    Else
                        Continue For
                    End If
                    '垂直線
                ElseIf x1 = x2 Then
                    '下から上へ
                    If (y1 <= y2 And y1 < MouseY) And y2 > MouseY Then
                        '上から下へ
                    ElseIf (y1 >= y2 And y1 > MouseY) And y2 < MouseY Then
                        '対象線でない場合の処理
                    Else
                        Continue For
                    End If
                    '左上から右下
                Else

                    If (x1 <= x2 And x1 < MouseX) And x2 > MouseX Then
                    ElseIf (x1 >= x2 And x1 > MouseX) And x2 < MouseX Then
                        '対象線でない場合の処理
                    Else
                        Continue For
                    End If
                    If (y1 <= y2 And y1 < MouseY) And y2 > MouseY Then
                    ElseIf (y1 >= y2 And y1 > MouseY) And y2 < MouseY Then
                        '対象線でない場合の処理
                    Else
                        Continue For
                    End If

                End If

                '一番近い通り芯
                WorkLine = i
                Exit For '一番近い通り芯が見つかればループを終了します


            End If

        Next i

        If WorkLine <> 0 Then
            For i = 0 To 29
                SinData(WorkLine, i) = 0
            Next i

            '配列番号を詰める
            XSinCount = 0
            ' Both counts are rebuilt during the copy-back: column 0 equal to 1 counts toward
            ' XSinCount, 2 toward YSinCount, and any other value toward neither.
            YSinCount = 0

            j = 0
            For i = 1 To SinCount
                If SinData(i, 0) <> 0 Then
                    j = j + 1
                    For k = 0 To 29
                        WorkData(j, k) = SinData(i, k)
                    Next k
                End If
            Next i


            ' Clears rows 0 to 100 for the same reason as the diagonal table: no shifted-out row
            ' may remain.
            For i = 0 To 100
                For k = 0 To 29
                    SinData(i, k) = 0
                Next k
            Next i

            If j <> 0 Then
                For i = 1 To j
                    For k = 0 To 29
                        SinData(i, k) = WorkData(i, k)
                    Next k
                    '通りの数を設定する
                    If SinData(i, 0) = 1 Then
                        XSinCount = XSinCount + 1
                    ElseIf SinData(i, 0) = 2 Then
                        YSinCount = YSinCount + 1
                    End If
                Next i
            End If
            'トータル数の減算
            SinCount = j
            ' DFSinCount follows the new total, then ToriSinSeiri reorganises the data before the
            ' redraw.
            DFSinCount = SinCount
            'データの整理
            ToriSinSeiri()

            GamenSaihyoji()
        End If
Exit_ToriSinSakujo1:
    End Sub
#End Region

#Region "通り芯の選択"
    '通り芯の選択
    Private Sub ToriSinSentaku()
        ' Same hit test as the deletion, on straight lines only. A hit loads column 18 into the
        ' attribute editor and WWWork(4), marks the selection and redraws.
        Dim x1, y1, x2, y2, cc1, xa, ya As Double
        Dim s1, c1 As Double
        Dim i As Integer
        Dim naibu As Double
        Dim WorkX1, WorkY1 As Double
        Dim WorkR, WorkX As Double
        Dim MouseX, MouseY As Double
        x1 = 0
        y1 = 0
        x2 = 0
        y2 = 0

        ' Stays 0 on a miss, which the check after ToriSinSentaku_Found relies on.
        SinWorkLine = 0 'マウスのトップ位置をクリアーします。
        cc1 = 0.000001 'キッチョウメンの為の誤差
        'マウス位置を記憶します
        MouseX = WX
        MouseY = WY
        'スナップ位置の誤差
        naibu = Gosa
        '通り芯数分ループして一番近い所を見つけます。
        If SinCount = 0 Then Exit Sub
        For i = 1 To SinCount
            x1 = SinData(i, 1)
            y1 = SinData(i, 2)
            x2 = SinData(i, 3)
            y2 = SinData(i, 4)

            xa = x2 - x1
            ya = y2 - y1
            s1 = xa ^ 2 + ya ^ 2
            WorkX1 = MouseX - x1
            WorkY1 = MouseY - y1
            WorkR = xa * WorkY1 - ya * WorkX1
            WorkX = xa * WorkX1 + ya * WorkY1
            c1 = naibu ^ 2 * s1 - WorkR ^ 2

            If c1 > cc1 Then
                '水平線
                If y1 = y2 Then

                    '左から右へ
                    If (x1 <= x2 And x1 < MouseX) And x2 > MouseX Then

                        '右から左へ
                    ElseIf (x1 >= x2 And x1 > MouseX) And x2 < MouseX Then
                    Else
                        Continue For
                    End If
                    '垂直線
                ElseIf x1 = x2 Then
                    '下から上へ
                    If (y1 <= y2 And y1 < MouseY) And y2 > MouseY Then

                        '上から下へ
                    ElseIf (y1 >= y2 And y1 > MouseY) And y2 < MouseY Then
                    Else
                        Continue For
                    End If
                    '左上から右下
                Else
                    If (x1 <= x2 And x1 < MouseX) And x2 > MouseX Then

                    ElseIf (x1 >= x2 And x1 > MouseX) And x2 < MouseX Then
                    Else
                        Continue For
                    End If
                    If (y1 <= y2 And y1 < MouseY) And y2 > MouseY Then
                    ElseIf (y1 >= y2 And y1 > MouseY) And y2 < MouseY Then
                    Else
                        Continue For
                    End If

                End If

                '一番近い通り芯
                SinWorkLine = i
                ' A stored "0" is shown as an empty name in the editor's text box.
                If SinData(i, 18) = "0" Then
                    zokuseihensyu.Text任意軸名.Text = ""
                Else
                    zokuseihensyu.Text任意軸名.Text = SinData(i, 18)
                End If
                WWWork(4) = SinData(i, 18) '柱マーク名称

                ' Jumps over the miss handling, which clears SentakuZumiChk and beeps.
                GoTo ToriSinSentaku_Found '一番近い通り芯が見つかればループを終了します
            End If
        Next i

        ' This is reached only when no line is hit. The selection flag is cleared and a beep
        ' signals the miss, while a hit jumps past this to the redraw.
        SentakuZumiChk = False
        Console.Beep()

ToriSinSentaku_Found:
        ' Redraws only when a line was actually selected.
        If SinWorkLine > 0 Then
            SentakuZumiChk = True
            GamenSaihyoji()
        End If
Exit_ToriSinSentaku:
    End Sub
#End Region

#Region "自在床の表示"
    Private Sub JusokuLine()

        ' Only slots 1 to 4 are used, as two guide positions or as the four endpoint coordinates
        ' of a stored line.
        Dim JL(4) As Integer
        Dim i, k, Y1, X2, Y2, X1 As Integer

        '斜め線描画ペンのインスタンスを生成 / (ペン先色:茶 ペン先の太さ:1)
        Dim pen_body As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(105, 51, 0)))

        '斜める線を点線にする
        pen_body.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot


        ' Visible extent in drawing units. Example: a width of 800 with scaleFactor 0.1 gives w =
        ' 8000.
        w = Int(Me.main_bord.Width / scaleFactor) '（実寸法）
        h = Int(Me.main_bord.Height / scaleFactor)

        ' GentenX and GentenY shift the range by a fraction of the view, so the guides span the
        ' visible area. With w = 8000 and GentenX 0, X runs from -4000 to 4000.
        X1 = Int(-w / 2 - w * GentenX)
        X2 = Int(w / 2 - w * GentenX)
        Y2 = Int(h / 2 + h * GentenY)
        Y1 = Int(-h / 2 + h * GentenY)

        If JusokuEria = 21 Then

            ' Equal extents leave no span, so nothing is drawn and ItijiData keeps its earlier
            ' contents.
            If MaxWidthX1(Kaisu) = MaxWidthX2(Kaisu) Then
                pen_body.Dispose()
                Exit Sub
            ElseIf MaxWidthX1(Kaisu) < MaxWidthX2(Kaisu) Then
                ' Quarter points from either order. Example: extents 0 and 8000 give Jusoku1 =
                ' 2000 and jusoku2 = 6000.
                Jusoku1 = (MaxWidthX2(Kaisu) - MaxWidthX1(Kaisu)) / 4 + MaxWidthX1(Kaisu)
                jusoku2 = MaxWidthX2(Kaisu) - (MaxWidthX2(Kaisu) - MaxWidthX1(Kaisu)) / 4
            Else
                Jusoku1 = (MaxWidthX1(Kaisu) - MaxWidthX2(Kaisu)) / 4 + MaxWidthX2(Kaisu)
                jusoku2 = MaxWidthX1(Kaisu) - (MaxWidthX1(Kaisu) - MaxWidthX2(Kaisu)) / 4
            End If

            ' Int rounds down to integer pixel arguments for DrawLine; ItijiData below stores the
            ' unrounded quarter values.
            JL(1) = Int(Jusoku1)
            JL(2) = Int(jusoku2)

            'ラインを表示
            g.DrawLine(pen_body, JL(1), Y1, JL(1), Y2)
            g.DrawLine(pen_body, JL(2), Y1, JL(2), Y2)

            ' The two guide lines are saved as rows 1 and 2, with endpoints in columns 1 to 4 and
            ' the floor Kaisu in column 8.
            ItijiDataCount = 2
            ItijiData(1, 1) = Jusoku1
            ItijiData(1, 2) = Y1
            ItijiData(1, 3) = Jusoku1
            ItijiData(1, 4) = Y2
            ItijiData(1, 8) = Kaisu

            ItijiData(2, 1) = jusoku2
            ItijiData(2, 2) = Y1
            ItijiData(2, 3) = jusoku2
            ItijiData(2, 4) = Y2
            ItijiData(2, 8) = Kaisu
        ElseIf JusokuEria = 22 Then

            If MaxWidthY1(Kaisu) = MaxWidthY2(Kaisu) Then
                pen_body.Dispose()
                Exit Sub
            ElseIf MaxWidthY1(Kaisu) < MaxWidthY2(Kaisu) Then
                Jusoku1 = (MaxWidthY2(Kaisu) - MaxWidthY1(Kaisu)) / 4 + MaxWidthY1(Kaisu)
                jusoku2 = MaxWidthY2(Kaisu) - (MaxWidthY2(Kaisu) - MaxWidthY1(Kaisu)) / 4
            Else
                Jusoku1 = (MaxWidthY1(Kaisu) - MaxWidthY2(Kaisu)) / 4 + MaxWidthY2(Kaisu)
                jusoku2 = MaxWidthY1(Kaisu) - (MaxWidthY1(Kaisu) - MaxWidthY2(Kaisu)) / 4
            End If
            JL(1) = Int(Jusoku1)
            JL(2) = Int(jusoku2)
            'ラインを表示
            g.DrawLine(pen_body, X1, JL(1), X2, JL(1))
            g.DrawLine(pen_body, X1, JL(2), X2, JL(2))

            ItijiDataCount = 2
            ItijiData(1, 1) = X1
            ItijiData(1, 2) = Jusoku1
            ItijiData(1, 3) = X2
            ItijiData(1, 4) = Jusoku1
            ItijiData(1, 8) = Kaisu

            ItijiData(2, 1) = X1
            ItijiData(2, 2) = jusoku2
            ItijiData(2, 3) = X2
            ItijiData(2, 4) = jusoku2
            ItijiData(2, 8) = Kaisu
        End If

        '+++++++++自在床定規位置表示END+++++++++
        '+++++++++自在床定規位置補助表示START+++++++++
        If JusokuCount = 0 Then pen_body.Dispose() : Exit Sub
        ' The cap writes back to the shared count, so later loops over JusokuData also stop at
        ' 200.
        If JusokuCount > 200 Then
            JusokuCount = 200
        End If
        ' Called only when guide rows exist, and before the red lines are drawn.
        Call KohTenSerch()

        pen_body.Dispose()
        ' The dotted pen is replaced by a solid red pen of width 80 for the stored guide rows.
        pen_body = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
        pen_body.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        pen_body.Width = 80

        If JusokuEria = 21 Then
            For i = 1 To JusokuCount
                ' Type 1 rows belong to area 21 and type 2 rows to area 22; only rows on the
                ' current floor (column 8) are drawn.
                If JusokuData(i, 0) = 1 And JusokuData(i, 8) = Kaisu Then

                    For k = 1 To 4
                        ' Val parses the stored value as a number and Int rounds it down to a
                        ' pixel coordinate.
                        JL(k) = Int(Val(JusokuData(i, k)))
                    Next k
                    g.DrawLine(pen_body, JL(1), JL(2), JL(3), JL(4))
                End If
            Next i
        ElseIf JusokuEria = 22 Then
            For i = 1 To JusokuCount
                If JusokuData(i, 0) = 2 And JusokuData(i, 8) = Kaisu Then

                    For k = 1 To 4
                        JL(k) = Int(Val(JusokuData(i, k)))
                    Next k
                    g.DrawLine(pen_body, JL(1), JL(2), JL(3), JL(4))
                End If
            Next i
        End If
        '+++++++++自在床定規位置補助表示END+++++++++
        pen_body.Dispose()
    End Sub
#End Region
#Region "項目の削除"
    '項目の削除
    Private Sub JusokuSakujo()

        ' Deletes the guide the mouse is on, together with every other guide of the same type,
        ' floor and column-9 category, and resets the wall figures that category feeds.
        Dim i, j, k As Integer

        Me.ToolStripStatusLabel1.Text = "　1/4床を削除します。"

        ' WorkLine is set by JusokuSakujo_Sub only on a hit, so it must start at 0.
        WorkLine = 0 'マウスのトップ位置をクリアーします。

        If JusokuCount = 0 Then Exit Sub

        For i = 1 To JusokuCount
            '自在床Y
            If JusokuEria = 21 And JusokuData(i, 0) = 1 And JusokuData(i, 8) = Kaisu Then
                JLNumber = i
                ' The sub reads JLNumber as its row, which is why JLNumber is assigned first.
                JusokuSakujo_Sub()
                If WorkLine <> 0 Then
                    Exit For
                End If
            ElseIf JusokuEria = 22 And JusokuData(i, 0) = 2 And JusokuData(i, 8) = Kaisu Then
                JLNumber = i
                JusokuSakujo_Sub()
                If WorkLine <> 0 Then Exit For
            End If
        Next i

        'メモリークリア
        If WorkLine <> 0 Then
            ' The category is read before the loop because the hit row itself is zeroed inside it,
            ' and the later rows are compared against this saved value.
            aaa = JusokuData(WorkLine, 9)
            For i = 1 To JusokuCount
                If JusokuEria = 21 And JusokuData(i, 0) = 1 And JusokuData(i, 8) = Kaisu And JusokuData(i, 9) = aaa Then
                    TakakuMenseki(Kaisu, aaa) = 0
                    JusokuKabeRitu(Kaisu, 0) = 0

                    ' In area 21, category 0 feeds the X label and category 1 the Y label; in area
                    ' 22, categories 2 and 3 map to slots 0 and 1 the same way.
                    If aaa = 0 Then
                        JusokuRituY(Kaisu, 0) = 0
                        HituyoKabe1P4Y(Kaisu, 0) = 0
                        ' The label shows "0.00" because the value was just cleared.
                        Me.Label壁量Ｘ.Text = Format(JusokuRituY(Kaisu, 0), "0.00")
                    ElseIf aaa = 1 Then
                        JusokuRituY(Kaisu, 1) = 0
                        HituyoKabe1P4Y(Kaisu, 1) = 0
                        Me.Label壁量Ｙ.Text = Format(JusokuRituY(Kaisu, 1), "0.00")
                    End If



                    ' Zeroing columns 0 to 10 blanks the row's type, so it no longer matches. The
                    ' rows stay in place until JusokuDATAseiri runs.
                    For j = 0 To 10
                        JusokuData(i, j) = 0
                    Next
                ElseIf JusokuEria = 22 And JusokuData(i, 0) = 2 And JusokuData(i, 8) = Kaisu And JusokuData(i, 9) = aaa Then
                    TakakuMenseki(Kaisu, aaa) = 0
                    JusokuKabeRitu(Kaisu, 1) = 0

                    If aaa = 2 Then
                        JusokuRituX(Kaisu, 0) = 0
                        HituyoKabe1P4X(Kaisu, 0) = 0

                        Me.Label壁量Ｘ.Text = Format(JusokuRituX(Kaisu, 0), "0.00")
                    ElseIf aaa = 3 Then
                        JusokuRituX(Kaisu, 1) = 0
                        HituyoKabe1P4X(Kaisu, 1) = 0
                        Me.Label壁量Ｙ.Text = Format(JusokuRituX(Kaisu, 1), "0.00")
                    End If


                    For k = 0 To 10
                        JusokuData(i, k) = 0
                    Next

                End If
            Next i
            LabelＹ座標D.ForeColor = Color.Black
            LabelＹ座標D.Text = "0.00"

            ' Reorganises JusokuData after the rows were blanked.
            Call JusokuDATAseiri()

        End If

    End Sub
#End Region

#Region "項目の削除(サブ）"
    '項目の削除(サブ）
    Private Sub JusokuSakujo_Sub()
        ' Hit-tests the single row JLNumber against the mouse point and sets WorkLine to that row
        ' on a hit. On a miss it leaves WorkLine unchanged.
        Dim JX1, JY1, JX2, JY2, JS1, cc1, xa, ya As Double
        Dim naibu, c1 As Double
        Dim MouseX, MouseY As Double

        Dim WorkR, WorkX, WorkX1, WorkY1 As Double
        JX1 = 0
        JY1 = 0
        JX2 = 0
        JY2 = 0

        cc1 = 0.000001 'キッチョウメンの為の誤差

        'マウス位置を記憶します
        MouseX = WX
        MouseY = WY
        'スナップ位置の誤差
        naibu = Gosa

        '項目のデータ位置を計算します
        JX1 = JusokuData(JLNumber, 1)
        JY1 = JusokuData(JLNumber, 2)
        JX2 = JusokuData(JLNumber, 3)
        JY2 = JusokuData(JLNumber, 4)
        xa = JX2 - JX1
        ya = JY2 - JY1
        JS1 = xa ^ 2 + ya ^ 2
        WorkX1 = MouseX - JX1
        WorkY1 = MouseY - JY1
        WorkR = xa * WorkY1 - ya * WorkX1
        WorkX = xa * WorkX1 + ya * WorkY1

        ' Same squared-distance test as the grid lines: the perpendicular distance must be under
        ' Gosa.
        c1 = naibu ^ 2 * JS1 - WorkR ^ 2

        If c1 > cc1 Then
            '水平線
            If JY1 = JY2 Then

                '左から右へ
                If (JX1 <= JX2 And JX1 < MouseX) And JX2 > MouseX Then

                    '右から左へ
                ElseIf (JX1 >= JX2 And JX1 > MouseX) And JX2 < MouseX Then
                Else
                    ' Any range failure exits without touching WorkLine.
                    GoTo Exit_JusokuSakujo_Sub
                End If
                '垂直線
            ElseIf JX1 = JX2 Then
                '下から上へ
                If (JY1 <= JY2 And JY1 < MouseY) And JY2 > MouseY Then

                    '上から下へ
                ElseIf (JY1 >= JY2 And JY1 > MouseY) And JY2 < MouseY Then
                Else
                    GoTo Exit_JusokuSakujo_Sub
                End If
                '左上から右下
            Else
                If (JX1 <= JX2 And JX1 < MouseX) And JX2 > MouseX Then

                ElseIf (JX1 >= JX2 And JX1 > MouseX) And JX2 < MouseX Then
                Else
                    GoTo Exit_JusokuSakujo_Sub
                End If
                If (JY1 <= JY2 And JY1 < MouseY) And JY2 > MouseY Then
                ElseIf (JY1 >= JY2 And JY1 > MouseY) And JY2 < MouseY Then
                Else
                    GoTo Exit_JusokuSakujo_Sub
                End If

            End If
            ' Reached only after the distance test and every applicable range check have passed.
            WorkLine = JLNumber
        End If
Exit_JusokuSakujo_Sub:
    End Sub
#End Region

End Class
